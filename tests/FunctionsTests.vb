Public Class FunctionsTests

    <Fact>
    Public Sub FileSizeTakesTheLargestUnit()
        Assert.Equal("1023 octets", modFunctions.FileSize(1023))
        Assert.Equal((1.5).ToString("0.00") & " Ko", modFunctions.FileSize(1536))
        Assert.Equal((3.0).ToString("0.00") & " Mo", modFunctions.FileSize(3145728))
    End Sub

    <Fact>
    Public Sub TruncURLKeepsTheHostPart()
        Assert.Equal("localhost", modFunctions.TruncURL("http://localhost/weather/local/"))
        Assert.Equal("host:8080", modFunctions.TruncURL("http://host:8080/search/search?where="))
    End Sub

End Class
