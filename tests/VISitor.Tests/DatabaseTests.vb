''' <summary>
''' Each test builds a fresh database through OpenFreshApp, writes through one object, then reads
''' back through a new instance built from the stored id. An assertion therefore passes only when
''' the value reached the database.
''' </summary>
Public Class DatabaseTests
    <Fact>
    Public Sub ValidityIsSavedAndLoadedBack()
        OpenFreshApp()
        Dim saved As New clsValidity(True, #3/5/2024 10:30:00 AM#, #12/31/2030#)
        ' Building by id reads the stored record back, so a nonzero id shows that the first
        ' constructor inserted a row.
        Dim loaded As New clsValidity(saved.ValidityId)
        Assert.NotEqual(0, loaded.ValidityId)
        Assert.True(loaded.MainValidity)
        Assert.False(loaded.ForEverValidity)
        Assert.Equal(#3/5/2024 10:30:00 AM#, loaded.FromDateValidity)
        Assert.Equal(#12/31/2030#, loaded.TillDateValidity)
    End Sub

    <Fact>
    Public Sub BirthDateOfALoadedPersonIsSaved()
        OpenFreshApp()
        Dim created As clsPerson = VISitorApp.MyGenerator.CreateNewPerson("Jan", "Novák", #5/1/1975#, clsSex.eSexTypes.estMale)
        Dim loaded As New clsPerson(created.PersonId)
        ' The setter is called on an instance loaded by id, not on the one CreateNewPerson
        ' returned, and a third instance must see the change.
        loaded.BirthDate = #3/2/1980#
        Assert.Equal(#3/2/1980#, New clsPerson(created.PersonId).BirthDate)
    End Sub

    <Fact>
    Public Sub DeletedFirstNameLeavesTheSurnameAsTheName()
        OpenFreshApp()
        Dim person As clsPerson = VISitorApp.MyGenerator.CreateNewPerson("Jan", "Novák", , clsSex.eSexTypes.estMale)
        Dim firstName As clsPersonName.lksJmeno = person.Jmeno.AllNames.Cast(Of clsPersonName.lksJmeno)().First(Function(p) p.Vtyp = clsPersonName.eNamesTypes.ntHlavniJmeno)
        person.Jmeno.DeleteWordOfName(firstName.IdOfAssignWordToPerson)
        Assert.Equal("Novák", person.Jmeno.FullName(clsPersonName.eStylZobrazeniJmena.szjPrijmeniJmeno))
        Assert.Equal("Novák", New clsPerson(person.PersonId).ToString())
    End Sub
End Class
