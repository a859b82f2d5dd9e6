Imports GenerateReports
Imports Newtonsoft.Json
Imports Xunit

Public Class ResolverTests
    ''' <summary>
    ''' Each test uses this resolver; Json.NET's default would keep the key AllReportsData.
    ''' </summary>
    ReadOnly Settings As New JsonSerializerSettings With {.ContractResolver = CustomDataContractResolver.Instance}

    <Fact>
    Sub WritesData()
        Assert.Equal("{""data"":[1,2]}", JsonConvert.SerializeObject(New AllDataResponse With {.AllReportsData = {1, 2}}, Settings))
    End Sub

    <Fact>
    Sub ReadsData()
        ' The property is Object, so it receives a JSON token, which is re-serialized for
        ' comparison.
        Dim response = JsonConvert.DeserializeObject(Of AllDataResponse)("{""data"":[1,2]}", Settings)
        Assert.Equal("[1,2]", JsonConvert.SerializeObject(response.AllReportsData))
    End Sub

    <Fact>
    Sub OtherTypesKeepNames()
        ' A same-named property on an anonymous type keeps its name, so the renaming depends on
        ' AllDataResponse.
        Assert.Equal("{""AllReportsData"":1}", JsonConvert.SerializeObject(New With {.AllReportsData = 1}, Settings))
    End Sub
End Class
