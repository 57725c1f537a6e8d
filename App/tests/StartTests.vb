Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Test parallelization is off because both classes share default form instances and module state.
''' </summary>
Public Class StartTests

    <Theory>
    <InlineData("all", True), InlineData("3", True), InlineData("2-5", True)>
    <InlineData("0", False), InlineData("6", False), InlineData("0-2", False), InlineData("2-6", False)>
    <InlineData("4-2", False), InlineData("2.5", False), InlineData("1-2-3", False), InlineData("two", False), InlineData("1-x", False)>
    Public Sub CheckPagesRangeTakesAllOnePageOrARange(ByVal range As String, ByVal valid As Boolean)
        ' With 5 pages, a range fails if it is reversed, goes past 5, includes 0, has three parts
        ' or is not made of integers.
        Assert.Equal(valid, CheckPagesRange(range, 5))
    End Sub

    <Theory>
    <InlineData(""), InlineData("ABCD-ZZZZ-ZZZZ-ZZZZ"), InlineData("XPWD-ZZZZ-ZZZZ-ZZZZ"), InlineData("XPWD-xxxx-xxxx-xxxx")>
    Public Sub VerifyKeyRefusesMalformedKeys(ByVal key As String)
        Dim type As String = String.Empty
        ' A refused key must leave the type empty, which is the value that marks the trial.
        Assert.False(VerifyKey(key, type))
        Assert.Equal(String.Empty, type)
    End Sub

    <Fact>
    Public Sub TitleAndAboutShowTheTrial()
        Main.Show()
        Assert.Equal("SytaVex PDF to Word - 6 Pages Trial Version", Main.Text)
        About.Show()
        Assert.Equal("6 Pages Trial Version", About.lLicenseType.Text)
        Assert.NotNull(About.pLogo.Image)
        About.Close()
    End Sub

End Class
