' Loads one person row by id together with the person's name object, valid titles and photos, and
' writes changes back to tblPerson. Changes to the birth date or its unknown flag are saved at
' once. A sex change only sets a change marker, and it is written by the next forced save. A
' cached display name is read from the tmpName column and written again whenever the name object
' raises ChangeNameValue. Other members look up roles, titles, the current employee record,
' addresses and relatives by this person's id. clsPersonFotos loads the photo records for a person
' id and filters them by person role.
Imports VISitor.mdlApp

''' <summary>
''' Reprezentuje jednu Osobu a obsluhu dat uvedene osoby
''' </summary>
Public Class clsPerson


    ''' <summary>
    ''' Set by PersonSex and checked only when SaveData is called without Forced.
    ''' </summary>
    Private lkDataHaveBeenChanged As Boolean = False
    Private lkDontAutoSaving As Boolean = False
    ''' <summary>
    ''' True when no row matched, which is derived from lkPersonId still being 0 after loading.
    ''' </summary>
    Private lkPersonNotFound As Boolean = False
    '#####################################################################
    Private lkPersonId As Integer
    ''' <summary>
    ''' Holds the sentinel 31.12.9999 when the stored date is NULL.
    ''' </summary>
    Private lkBirthDate As DateTime
    Private lkBDIsNotKnow As Boolean
    ''' <summary>
    ''' Declared WithEvents so that lkPersonName_ChangeNameValue receives name changes and updates
    ''' the stored tmpName.
    ''' </summary>
    Private WithEvents lkPersonName As clsPersonName
    Private lkSex As clsSex
    Private lkTituls As ArrayList
    Private lkAllFoto As clsPersonFotos

    Public Sub New(ByVal id As Integer)
        LoadDataFor(id)

    End Sub
    Private Sub LoadDataFor(ByVal id As Integer)
        With VISitorApp.MyDtb.GetRecForRead("SELECT tblPerson.* FROM tblPerson WHERE (((tblPerson.idPerson)=" & id & "));")
            If .RecordCount > 0 Then

                lkPersonId = id
                ' A NULL Bdate forces the unknown flag on and uses the sentinel date, whatever the
                ' stored BDateIsNotKnow value is.
                If IsDBNull(.Fields("Bdate").Value) Then
                    lkBirthDate = #12/31/9999#
                    lkBDIsNotKnow = True
                Else
                    lkBirthDate = .Fields("Bdate").Value
                    lkBDIsNotKnow = .Fields("BDateIsNotKnow").Value
                End If
                lkSex = New clsSex(Convert.ToInt32(.Fields("Sex").Value))
                lkPersonName = New clsPersonName(id)
                ' Appending an empty string turns a NULL cached name into an empty string, which
                ' tmpFullName later fills in.
                lkTmpFullName = .Fields("tmpName").Value & ""
            End If
            ' This is computed outside the row check, so a missing row gives PersonNotFound =
            ' True. Titles and photos are still loaded, with id 0 for the titles and the requested
            ' id for the photos.
            lkPersonNotFound = (lkPersonId = 0)
            LoadTitulOfThisPerson()
            lkAllFoto = New clsPersonFotos(id)
            .Close()
        End With
    End Sub

    Private Sub SaveData(Optional ByVal Forced As Boolean = False)
        ' Without Forced, data is saved only after PersonSex has marked a change; every caller in
        ' this class passes True.
        If Forced = False AndAlso lkDataHaveBeenChanged = False Then Return
        Dim updateError As Exception = Nothing
        With VISitorApp.MyDtb.GetRecForWrite("SELECT tblPerson.idPerson, tblPerson.BDate, tblPerson.BDateIsNotKnow, tblPerson.Sex, tblPerson.Added FROM tblPerson WHERE (((tblPerson.idPerson)=" & lkPersonId & "));")
            ' Writes only when exactly one row matches; with zero rows or several rows nothing is
            ' written and no error is raised.
            If .RecordCount = 1 Then
                .Fields("BDateIsNotKnow").Value = lkBDIsNotKnow
                .Fields("BDate").Value = lkBirthDate
                .Fields("Sex").Value = lkSex.SexId
                ' Errors are skipped while updating and closing. A rejected Update is raised
                ' again after the recordset is closed.
                On Error Resume Next
                .Update()
                updateError = Err.GetException()
            End If
            .Close()
        End With
        On Error GoTo 0
        If updateError IsNot Nothing Then Throw updateError
    End Sub

    ''' <summary>
    ''' Vraci jmeno uvedena osoby (ve strukture jmeno, prejmeni ,atd.)
    ''' </summary>
    ReadOnly Property Jmeno() As clsPersonName
        Get
            Return lkPersonName
        End Get
    End Property
    ReadOnly Property PersonId() As Integer
        Get
            Return lkPersonId
        End Get
    End Property
    ''' <summary>
    ''' Umoznuje zobrazit datum narozeni dane osoby
    ''' </summary>
    ''' <remarks>Pokud neni datum narozeni zadano/zname, pak se vraci datum 31.12.9999</remarks>
    Property BirthDate() As DateTime
        Get
            Return lkBirthDate
        End Get
        Set(ByVal value As DateTime)
            ' Setting the same date returns without saving, and any other date is saved at once.
            ' The unknown flag is derived from the value: assigning the sentinel marks the date
            ' unknown, and any other date marks it known.
            If value = lkBirthDate Then Return
            lkBirthDate = value
            lkBDIsNotKnow = (lkBirthDate = #12/31/9999#)
            SaveData(True)
        End Set
    End Property
    ''' <summary>
    ''' Umoznuje zjistit zda je znamo datum narozeni dane osoby
    ''' </summary>
    Property BirthDateIsNotKnow() As Boolean
        Get
            Return lkBDIsNotKnow
        End Get
        Set(ByVal value As Boolean)
            ' Unlike BirthDate, this setter saves even when the value is unchanged, and it leaves
            ' the stored date as it is.
            lkBDIsNotKnow = value
            SaveData(True)
        End Set
    End Property

    ''' <summary>
    ''' Sets the date and the flag together in one forced save, so a real date can be stored while
    ''' still flagged unknown, which the BirthDate setter cannot do.
    ''' </summary>
    Public Sub ChangeBirthDate(ByVal BDvalue As DateTime, Optional ByVal BDisNotKnow As Boolean = False)
        lkBirthDate = BDvalue
        lkBDIsNotKnow = BDisNotKnow
        SaveData(True)
    End Sub
    ''' <summary>
    ''' Sex staci priradit bez save, protoze se zmeni v sezname Sex
    ''' </summary>
    Property PersonSex() As clsSex
        Get
            Return lkSex
        End Get
        Set(ByVal value As clsSex)
            ' Compares by SexId, so a different object with the same id is ignored. The value must
            ' not be Nothing, because its SexId is read before anything else.
            If value.SexId = lkSex.SexId Then Return
            lkSex = value
            lkDataHaveBeenChanged = True
        End Set
    End Property
    Public Sub SavePersonData()
        SaveData(True)
    End Sub

    ''' <summary>
    ''' Umoznuje zjistit zda dana osoba byle  nebo neni nalezena
    ''' </summary>
    ReadOnly Property PersonNotFound() As Boolean
        Get
            Return lkPersonNotFound
        End Get
    End Property
    ''' <summary>
    ''' Vraci Jmeno osoby ve formatu prijmeni a jmeno
    ''' </summary>
    Public Overrides Function ToString() As String
        ' Returns the cached name as loaded, without the lazy fill done by tmpFullName, so the
        ' result can be empty.
        Return lkTmpFullName
    End Function

    ''' <summary>
    ''' Umoznuje priradit uvedene osobe zvolenou roli
    ''' pokud je prirazeni OK, pak vraci kladnou ID hodnotu jinak 0
    ''' </summary>
    Public Function AssignPersonRole(ByVal rl As clsPersonRole.ePersonRoles)
        Dim res As Integer = 0
        With VISitorApp.MyDtb.GetRecForWrite("SELECT tblAssignedPersonsRoles.IDrole, tblAssignedPersonsRoles.PersonIdx, tblAssignedPersonsRoles.PersonRole, tblAssignedPersonsRoles.Period, tblAssignedPersonsRoles.Added FROM tblAssignedPersonsRoles;")
            .AddNew()
            .Fields("PersonIdx").Value = lkPersonId
            .Fields("PersonRole").Value = rl
            ' The period is the ValidityId of a new clsValidity that runs from the current time to
            ' 31.12.9999.
            .Fields("Period").Value = (New clsValidity(True, Now, #12/31/9999#, False)).ValidityId
            ' From here on, a failing Update or id read is skipped, so res stays 0. With no
            ' declared return type, the function returns an Object that holds the Integer.
            On Error Resume Next
            .Update()
            res = CInt(.Fields("IDrole").Value)
            .Close()
        End With
        Return res
    End Function
    Private Function LoadTitulOfThisPerson() As Integer
        With VISitorApp.MyDtb.GetRecForRead("SELECT person_tblTitulOfPerson.PersonTitulId, person_tblTitulOfPerson.PersonId FROM person_tblTitulOfPerson WHERE (((person_tblTitulOfPerson.PersonId)=" & lkPersonId & "));")
            ' The list is rebuilt on every call, so a person with no titles gets an empty list,
            ' not Nothing. Titles whose IsValidated is False are dropped, so Titul indices count
            ' only valid titles.
            lkTituls = New ArrayList()
            If .RecordCount > 0 Then
                For n As Integer = 1 To .RecordCount
                    Dim t As New clsTitulOfPerson(Convert.ToInt32(.Fields("PersonTitulId").Value))
                    If t.IsValidated Then lkTituls.Add(t)
                    .MoveNext()
                Next
            End If
            .Close()
        End With
        Return lkTituls.Count
    End Function
    Public ReadOnly Property PersonTitulsCount() As Integer
        Get
            If lkTituls Is Nothing Then Return 0
            Return lkTituls.Count
        End Get
    End Property
    Public ReadOnly Property PersonHasAnyTitul() As Boolean
        Get
            Return PersonTitulsCount > 0
        End Get
    End Property
    Default Public ReadOnly Property Titul(ByVal index As Integer) As clsTitulOfPerson
        Get
            ' An index outside 0 to Count - 1 returns Nothing instead of throwing.
            If index < lkTituls.Count And index >= 0 Then
                Return CType(lkTituls(index), clsTitulOfPerson)
            End If
            Return Nothing
        End Get
    End Property
    Public Function AddTitul(ByVal newTitul As clsTitul) As clsTitulOfPerson
        ' Only the first existing title in the same position as newTitul is removed before the new
        ' one is added.
        If PersonHasAnyTitul Then
            For n As Integer = 1 To PersonTitulsCount
                With Titul(n - 1)
                    If .Titul.IsSameTitulPosition(newTitul) Then
                        .RemoveTitulOfPerson()
                        Exit For
                    End If
                End With
            Next
        End If
        ' Choosing "no title" therefore only clears that position and returns Nothing; otherwise a
        ' new title link for this person is returned.
        If newTitul.IsNoTitul Then Return Nothing
        Return New clsTitulOfPerson(lkPersonId, newTitul)

    End Function
    Public Function FindActiveEmployForThisPerson() As clsEmployee
        ' Rows come newest first by Added, so the first employee whose validity holds now is
        ' returned; the result is Nothing when none qualifies.
        With VISitorApp.MyDtb.GetRecForRead("SELECT emp_tblEmployees.idEmployee, emp_tblEmployees.ValidityId FROM emp_tblEmployees WHERE (((emp_tblEmployees.PersonId)=" & lkPersonId & ")) ORDER BY emp_tblEmployees.Added DESC;")
            FindActiveEmployForThisPerson = Nothing
            If .RecordCount > 0 Then
                For n As Integer = 1 To .RecordCount
                    If (New clsValidity(Convert.ToInt32(.Fields("ValidityId").Value))).IsValidNow() Then
                        FindActiveEmployForThisPerson = New clsEmployee(Convert.ToInt32(.Fields("idEmployee").Value))
                        Exit For
                    End If
                    .MoveNext()
                Next
            End If
            .Close()
        End With

    End Function
    ''' <summary>
    ''' The dialog edits a freshly loaded copy of this person, not this instance, and the result
    ''' comes from the form's PersonData.
    ''' </summary>
    Public Function ShowFormToEditPerson(ByVal owner As System.Windows.Forms.IWin32Window) As clsPerson
        With New frmEditPerson()
            .ShowDialog(New clsPerson(lkPersonId), owner)
            Return .PersonData()
        End With
    End Function
    Public Property DontAutoSaving() As Boolean
        Get
            Return lkDontAutoSaving
        End Get
        Set(ByVal value As Boolean)
            lkDontAutoSaving = value
        End Set
    End Property
    ReadOnly Property AllFotos() As clsPersonFotos
        Get
            Return lkAllFoto
        End Get
    End Property
    ReadOnly Property AllPersonFotos() As ArrayList
        Get
            ' Filters by the general any-person role, in the same way AllEmployFotos filters by
            ' the employee role.
            Return AllFotos.GetAllImagesForRole(New clsPersonRole(clsPersonRole.ePersonRoles.eprAnyPerson))
        End Get
    End Property
    '--------------------------------------------------------------------------------------------------
    ' docasna reseni
    '--------------------------------------------------------------------------------------------------
    Private lkTmpFullName As String ' docasne reseni
    Private lktmpSFname As String

    ReadOnly Property tmpFullName() As String ' docasne reseni
        Get
            ' On first use with an empty cache, the name is built surname first and saved to
            ' tmpName, so later loads can read it directly.
            If lkTmpFullName.Length = 0 Then
                lkTmpFullName = lkPersonName.FullName(clsPersonName.eStylZobrazeniJmena.szjPrijmeniJmeno)
                SavePersonTempName(lkTmpFullName)
            End If
            Return lkTmpFullName
        End Get
    End Property
    ''' <summary>
    ''' Only the stored tmpName column is written here; lkTmpFullName keeps its loaded value.
    ''' </summary>
    Private Sub lkPersonName_ChangeNameValue(ByVal NewFullNameVAlue As String) Handles lkPersonName.ChangeNameValue
        SavePersonTempName(NewFullNameVAlue)
    End Sub
    Private Sub SavePersonTempName(ByVal tmpName As String)
        With VISitorApp.MyDtb.GetRecForWrite("SELECT tblPerson.tmpName FROM tblPerson WHERE (((tblPerson.idPerson)=" & lkPersonId & "));")
            ' Writes only when exactly one row matches; errors from Update are skipped.
            If .RecordCount = 1 Then
                .Fields("tmpName").Value = tmpName
                On Error Resume Next
                .Update()
            End If
            .Close()
        End With
    End Sub

#Region "Docasne reseni prace s adresami"

    ReadOnly Property Relatives() As clsRelatives
        Get
            ' Each access builds a new object from this person.
            Return New clsRelatives(Me)
        End Get
    End Property
    ReadOnly Property AllPersonAdress() As clsAdressesOfPerson
        Get
            ' Each access builds a new collection, so HasAnyAdress and MainAdress each load the
            ' addresses again.
            Return New clsAdressesOfPerson(Me)
        End Get
    End Property

    ReadOnly Property HasAnyAdress() As Boolean
        Get
            Return Me.AllPersonAdress.AdressOfPersonCount > 0
        End Get
    End Property

    Public Function AddNewAdress( _
    ByVal Adresa As clsAdresa, ByVal Typ As clsAdresaType) As clsAdressOfPerson
        Return New clsAdressOfPerson(Me, Adresa, Typ)
    End Function

    ReadOnly Property MainAdress() As String
        Get
            Dim adresses As clsAdressesOfPerson = Me.AllPersonAdress
            MainAdress = ""
            If adresses IsNot Nothing AndAlso adresses.AdressOfPersonCount > 0 Then
                Dim adr As clsAdresa = adresses.GetMainAdress()
                If Not adr Is Nothing Then
                    ' For town T, street S and house number 5 this gives "T, S 5". The result
                    ' stays empty when there are no addresses or no main address.
                    MainAdress = _
                    adr.AdressTown.TownName & ", " & _
                    adr.AdressStreet.StreetName & " " & adr.HouseNumber & ""
                End If
            End If
        End Get
    End Property

#End Region

End Class

''' <summary>
''' Slouzi ke zpracovani fotografii vazaych se na Osobu
''' </summary>
Public Class clsPersonFotos

    Private lkPerson As clsPerson

    Private lkImageArray As ArrayList ' pole clsDtbImage - vlastne mista kde se uchovavaji fotky
    Public Sub New(ByVal id As Integer)
        LoadData(id)
    End Sub
    Private Sub LoadData(ByVal id As Integer)
        ' Each photo is joined to its type and the type's person role, and the rows are ordered by
        ' role id and then by the type's Level, so photos are grouped by role.
        With VISitorApp.MyDtb.GetRecForRead("SELECT tblPhoto.idPhoto" & _
            " FROM iPersonRoles INNER JOIN (tblPhoto INNER JOIN iPhotoTypes ON tblPhoto.PhotoTypeId" & _
            " = iPhotoTypes.iPhotoType) ON iPersonRoles.idPersonType = iPhotoTypes.PersonRole" & _
            " WHERE (((tblPhoto.PhotoForPersonId)=" & id & "))" & _
            " ORDER BY iPersonRoles.idPersonType, iPhotoTypes.Level;")
            ' With no rows the array stays Nothing. FotosCount and Foto treat that as empty, while
            ' GetAllPersonImages returns Nothing.
            If .RecordCount > 0 Then
                lkImageArray = New ArrayList
                For n As Integer = 1 To .RecordCount
                    lkImageArray.Add(New clsDtbImage(Convert.ToInt32(.Fields("idPhoto").Value)))
                    .MoveNext()
                Next
            End If
            .Close()
        End With
    End Sub
    Private Sub ReLoadData()
        LoadData(lkPerson.PersonId)
    End Sub
    Public ReadOnly Property FotosCount() As Integer
        Get
            If lkImageArray Is Nothing Then Return 0
            Return lkImageArray.Count
        End Get
    End Property
    Default Public ReadOnly Property Foto(ByVal index As Integer) As clsDtbImage
        Get
            If FotosCount > 0 AndAlso index >= 0 AndAlso index < FotosCount Then
                Return CType(lkImageArray(index), clsDtbImage)
            End If
            Return Nothing
        End Get
    End Property
    ReadOnly Property GetAllPersonImages() As ArrayList
        Get
            Return lkImageArray
        End Get
    End Property
    ReadOnly Property GetAllImagesForRole(ByVal PersonRole As clsPersonRole) As ArrayList
        Get
            Dim res As New ArrayList
            For n As Integer = 1 To FotosCount
                Dim sh As clsDtbImage = CType(lkImageArray(n - 1), clsDtbImage)
                ' Roles are matched by id, so any clsPersonRole with the same id selects the same
                ' photos; the result is a new list, empty when nothing matches.
                If sh.DtbImgFotoType.FotoTypePersonType.PersonRoleId = PersonRole.PersonRoleId Then
                    res.Add(sh)
                End If
            Next
            Return res
        End Get
    End Property
    Public Function AddNewFoto(ByVal src As String, ByVal forPersonRole As clsPersonRole) As clsDtbImage
        ' A missing file returns Nothing; otherwise a clsDtbImage is built from the path and the
        ' role.
        If IO.File.Exists(src) Then Return New clsDtbImage(src, forPersonRole)
        Return Nothing 'nepovedla se najit pozadovana fotka
    End Function
    Public Function AddNewPrisonFoto(ByVal src As String) As clsDtbImage
        Return AddNewFoto(src, New clsPersonRole(clsPersonRole.ePersonRoles.eprPrison))
    End Function
    Public Function AddNewPersonFoto(ByVal src As String) As clsDtbImage
        Return AddNewFoto(src, New clsPersonRole(clsPersonRole.ePersonRoles.eprAnyPerson))
    End Function
End Class
