''' <summary>
''' Wraps untyped report data, which the custom resolver writes under the JSON key data.
''' </summary>
Public Class AllDataResponse
    Public Property AllReportsData As Object
End Class
