Public Class DatabaseTests
    <Fact>
    Public Sub ValidityIsSavedAndLoadedBack()
        OpenFreshApp()
        Dim saved As New clsValidity(True, #3/5/2024 10:30:00 AM#, #12/31/2030#)
        Dim loaded As New clsValidity(saved.ValidityId)
        Assert.NotEqual(0, loaded.ValidityId)
        Assert.True(loaded.MainValidity)
        Assert.False(loaded.ForEverValidity)
        Assert.Equal(#3/5/2024 10:30:00 AM#, loaded.FromDateValidity)
        Assert.Equal(#12/31/2030#, loaded.TillDateValidity)
    End Sub
End Class
