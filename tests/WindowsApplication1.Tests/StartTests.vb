''' <summary>
''' Checks that starting with the shipped database reports release 5.11, picks Butane and Example 1
''' as current inputs, raises no error, and stores Butane as a non-default lading.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub StartReadsDefaultsAndShippedDatabase()
        OpenShippedDatabase()
        Assert.Equal("5.11", Release)
        Assert.Equal("Butane", CurrentInputs.LadingName)
        Assert.Equal("Example 1", CurrentInputs.InsulationName)
        Assert.False(GlobalErrors.HasError)
        Assert.True(FindLading("Butane") > 0)
        Assert.False(Lading(FindLading("Butane")).IsADefault)
        Assert.True(FindInsulation("Example 1") > 0)
    End Sub
End Class
