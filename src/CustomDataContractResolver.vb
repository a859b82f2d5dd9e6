' Renames the JSON property allReportsData on AllDataResponse to data when Json.NET builds
' contracts, and leaves every other property as the default resolver made it.
Imports System.Reflection
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Serialization

Public Class CustomDataContractResolver
    Inherits DefaultContractResolver

    Public Shared ReadOnly Instance As CustomDataContractResolver = New CustomDataContractResolver()

    Protected Overrides Function CreateProperty(ByVal member As MemberInfo, ByVal memberSerialization As MemberSerialization) As JsonProperty
        Dim prop = MyBase.CreateProperty(member, memberSerialization)
        ' The name is compared without regard to case, so a resolved name such as AllReportsData
        ' is also written as data.
        If prop.DeclaringType = GetType(AllDataResponse) AndAlso prop.PropertyName.Equals("allReportsData", StringComparison.OrdinalIgnoreCase) Then
            prop.PropertyName = "data"
        End If

        Return prop
    End Function
End Class
