''' <summary>
''' Maps single database rows to objects: people's addresses, countries with their towns, streets,
''' stored photos, photo types, armed ranks and employee classes. Each object is loaded by id
''' through VISitorApp.MyDtb read recordsets, and LoadData fills fields only when a row comes back,
''' so a missing id leaves 0, empty or Nothing values. Related rows become further objects built by
''' their own id, so loading a street also queries its town, and an address link queries its person,
''' address and type. Inserts use AddNew and Update under On Error Resume Next and read back the new
''' id only when Err.Number is 0. clsDtbImage writes its row again after every setter or SetData
''' call.
''' </summary>
Public Class clsAdressOfPerson
    'trida pro ukladani adresy osoby
    Dim lkAdressOfPersonId As Integer 'Id z databaze
    Dim lkPerson As clsPerson 'osoba, ktere se adresa tyka
    Dim lkAdresa As clsAdresa 'samotna adresa kerou osoba ma v danem typu
    Dim lkTyp As clsAdresaType 'typ adresy
    Public Sub New(ByVal id As Integer)
        LoadData(id)
    End Sub
    ''' <summary>
    ''' Stores the three arguments in the fields before writing, so the properties return them even
    ''' if the insert fails; PersonAdressId then stays 0.
    ''' </summary>
    Public Sub New(ByVal Osoba As clsPerson, ByVal Adresa As clsAdresa, ByVal TypAdresy As clsAdresaType)
        'vlozeni nove adresy osoby
        Dim MyRS As ADODB.Recordset = VISitorApp.MyDtb.GetRecForWrite("SELECT adres_PersonsAdress.idPersonAdress, adres_PersonsAdress.PersonId, adres_PersonsAdress.AdressId, adres_PersonsAdress.AdresstypeId, adres_PersonsAdress.Added, adres_PersonsAdress.AddedBy FROM adres_PersonsAdress;")
        With MyRS
            .AddNew()
            lkPerson = Osoba
            lkAdresa = Adresa
            lkTyp = TypAdresy
            'a nasteveni udaju
            .Fields("PersonId").Value = lkPerson.PersonId
            .Fields("AdressId").Value = lkAdresa.AdressId
            .Fields("AdresstypeId").Value = lkTyp.AdressTypeId
            .Fields("AddedBy").Value = VISitorApp.CurrentAppUser.UserId
            'zapis dat
            On Error Resume Next
            .Update()
            ' The generated key is read from the same recordset after Update and only when no
            ' error was raised; otherwise the id stays 0.
            If Err.Number = 0 Then lkAdressOfPersonId = .Fields("idPersonAdress").Value
            'uzavreni recordsetu
            .Close()
        End With
        MyRS = Nothing
    End Sub
    Private Sub LoadData(ByVal id As Integer)
        Dim MyRS As ADODB.Recordset = VISitorApp.MyDtb.GetRecForRead("SELECT adres_PersonsAdress.idPersonAdress, adres_PersonsAdress.PersonId, adres_PersonsAdress.AdressId, adres_PersonsAdress.AdresstypeId, adres_PersonsAdress.Added, adres_PersonsAdress.AddedBy FROM adres_PersonsAdress WHERE (((adres_PersonsAdress.idPersonAdress)=" & id & "));")
        With MyRS
            ' With no matching row every field keeps its default, so Person, PersonAdress and
            ' AdressType return Nothing and PersonAdressId returns 0.
            If .RecordCount > 0 Then
                lkAdressOfPersonId = id
                ' Each related object runs its own query in its constructor, so loading one link
                ' costs four queries in all.
                lkPerson = New clsPerson(Convert.ToInt32(.Fields("PersonId").Value))
                lkAdresa = New clsAdresa(Convert.ToInt32(.Fields("AdressId").Value))
                lkTyp = New clsAdresaType(Convert.ToInt32(.Fields("AdresstypeId").Value))
            End If
            .Close()
        End With
        MyRS = Nothing
    End Sub
    ReadOnly Property PersonAdressId() As Integer
        Get
            Return lkAdressOfPersonId
        End Get
    End Property
    ReadOnly Property PersonAdress() As clsAdresa
        Get
            Return lkAdresa
        End Get
    End Property
    ReadOnly Property AdressType() As clsAdresaType
        Get
            Return lkTyp
        End Get
    End Property
    ReadOnly Property Person() As clsPerson
        Get
            Return lkPerson
        End Get
    End Property
    ''' <summary>
    ''' Deletes the row matching the stored id. The object's fields are left as they were, so its
    ''' properties still return the old values after the row is gone.
    ''' </summary>
    Public Sub DeleteAdress()
        'smazani adresy osoby
        Dim MyRS As ADODB.Recordset = VISitorApp.MyDtb.GetRecForWrite("SELECT adres_PersonsAdress.* FROM adres_PersonsAdress WHERE (((adres_PersonsAdress.idPersonAdress)=" & lkAdressOfPersonId & "));")
        With MyRS
            If .RecordCount > 0 Then
                ' Errors from Delete are swallowed and nothing is returned, so the caller cannot
                ' tell whether the row was removed.
                On Error Resume Next
                .Delete()
            End If
            .Close()
        End With
        MyRS = Nothing
    End Sub
End Class
''' <summary>
''' Read-only country loaded by id; it also lists, finds and creates towns limited to this country's
''' id.
''' </summary>
Public Class clsCountry
    'trida reprezentujici statni celek
    Dim lkStatId As Integer 'index v tabulce na databazi
    Dim lkStatName As String 'jmeno statu
    Dim lkStatShrt As String 'jeho zkratka
    Public Sub New(ByVal id As Integer)
        LoadData(id)
    End Sub
    Private Sub LoadData(ByVal id As Integer)
        'nacteni dat
        Dim MyRS As ADODB.Recordset = VISitorApp.MyDtb.GetRecForRead("SELECT adres_tblStates.* FROM adres_tblStates WHERE (((adres_tblStates.idStat)=" & id & "));")
        With MyRS
            If .RecordCount > 0 Then
                lkStatId = id
                ' Appending an empty string turns a null field into an empty string rather than
                ' DBNull; the same pattern is used for the other text fields.
                lkStatName = .Fields("StatName").Value & ""
                lkStatShrt = .Fields("StatShortName").Value & ""
            End If
            .Close()
        End With
        MyRS = Nothing
    End Sub
    ReadOnly Property CountryId() As Integer
        Get
            Return lkStatId
        End Get
    End Property
    ReadOnly Property CountryName() As String
        Get
            Return lkStatName
        End Get
    End Property
    ReadOnly Property CountryShortName() As String
        Get
            Return lkStatShrt
        End Get
    End Property
    ''' <summary>
    ''' Runs its query on every read and builds a new list of new clsTown objects, each loading
    ''' itself with a further query; a country with no towns gives an empty list.
    ''' </summary>
    ReadOnly Property AllTowns() As ArrayList
        Get
            'vrati vsechna mesta ve statu
            Dim MyRS As ADODB.Recordset = VISitorApp.MyDtb.GetRecForRead("SELECT adres_tblTowns.idTown FROM adres_tblTowns WHERE (((adres_tblTowns.StatId)=" & lkStatId & "));")
            Dim Towns As New ArrayList
            With MyRS
                If .RecordCount > 0 Then
                    Dim MyTown As clsTown
                    ' Walks the rows by counting up to RecordCount and calling MoveNext, so it
                    ' relies on RecordCount giving the real number of rows.
                    For i As Integer = 1 To .RecordCount
                        MyTown = New clsTown(Convert.ToInt32(.Fields("idTown").Value))
                        Towns.Add(MyTown)
                        .MoveNext()
                    Next
                End If
                .Close()
            End With
            MyRS = Nothing
            Return Towns
        End Get
    End Property
    ''' <summary>
    ''' Returns an existing town of the same name in this country without changing its PSC. For
    ''' example, a second call with the same name and a different PSC returns the first town
    ''' unchanged.
    ''' </summary>
    Public Function CreateTown(ByVal townName As String, ByVal PSC As String) As clsTown
        'vytvori nove mesto
        'nejprve kontrola, zda v tomto statu neni UZ toto mesto evidovano
        Dim MyTown As clsTown = GetTownByName(townName)
        If MyTown IsNot Nothing Then Return MyTown
        'pokud neni nalezeno, pak zalozeni, pokud nalezeno, pak se vrati nalezene
        Dim MyRs As ADODB.Recordset = VISitorApp.MyDtb.GetRecForWrite("SELECT adres_tblTowns.idTown, adres_tblTowns.TownName, adres_tblTowns.PSC, adres_tblTowns.StatId FROM adres_tblTowns;")
        'vlozeni nove udaje
        With MyRs
            .AddNew()
            .Fields("TownName").Value = townName
            .Fields("StatId").Value = lkStatId
            .Fields("PSC").Value = PSC
            'ulozekni
            On Error Resume Next
            ' A failed insert makes the function return Nothing rather than a half-built town.
            .Update()
            If Err.Number = 0 Then
                MyTown = New clsTown(Convert.ToInt32(.Fields("idTown").Value))
            Else
                MyTown = Nothing
            End If
            'uzavreni
            .Close()
        End With
        MyRs = Nothing
        Return MyTown
    End Function
    ''' <summary>
    ''' Searches only this country's towns. Single quotes in the name are doubled so they stay
    ''' inside the SQL literal; the name is used as a Like pattern, so any wildcard characters in it
    ''' can match several towns, and only the first row returned is used.
    ''' </summary>
    Public Function GetTownByName(ByVal townName As String) As clsTown
        'vraci mesto podle zadaneho nazvu
        Dim MyRs As ADODB.Recordset = VISitorApp.MyDtb.GetRecForRead("SELECT adres_tblTowns.idTown " &
                                                                        "FROM adres_tblTowns " &
                                                                        "WHERE (((adres_tblTowns.TownName) Like '" & Replace(townName, "'", "''") & "') " &
                                                                        "AND ((adres_tblTowns.StatId)=" & lkStatId & "));")
        'vraceni mesta
        With MyRs
            If .RecordCount > 0 Then
                GetTownByName = New clsTown(Convert.ToInt32(.Fields("idTown").Value))
            Else
                ' With no match the result is Nothing, which CreateTown treats as the signal to
                ' insert.
                GetTownByName = Nothing
            End If
            .Close()
        End With
    End Function
End Class
''' <summary>
''' Read-only street loaded by id together with the town it belongs to.
''' </summary>
Public Class clsStreet
    'trida reprezentujici ulici
    Dim lkStreetId As Integer 'index ulice v databazi
    Dim lkStreetName As String 'nazev ulice
    Dim lkTownOfStreet As clsTown 'mesto, kde se ulice nachazi
    Public Sub New(ByVal id As Integer)
        LoadData(id)
    End Sub
    Private Sub LoadData(ByVal id As Integer)
        'nacteni udaju o ulici
        Dim MyRS As ADODB.Recordset = VISitorApp.MyDtb.GetRecForRead("SELECT adres_tblStreets.idStreet, adres_tblStreets.StreetName, adres_tblStreets.TownId FROM adres_tblStreets WHERE (((adres_tblStreets.idStreet)=" & id & "));")
        With MyRS
            If .RecordCount > 0 Then
                lkStreetId = id
                lkStreetName = .Fields("StreetName").Value & ""
                ' The town is built here as well, so each street load issues a second query for
                ' its town.
                lkTownOfStreet = New clsTown(Convert.ToInt32(.Fields("TownId").Value))
            End If
            .Close()
        End With
        MyRS = Nothing
    End Sub
    ReadOnly Property StreetId() As Integer
        Get
            Return lkStreetId
        End Get
    End Property
    ReadOnly Property StreetName() As String
        Get
            Return lkStreetName
        End Get
    End Property
    ReadOnly Property TownOfStreet() As clsTown
        Get
            Return lkTownOfStreet
        End Get
    End Property
End Class
''' <summary>
''' Keeps an image in memory and mirrors it to a tblPhoto row. The path constructors load the file
''' and save at once, the id constructor only reads, and every setter writes the full row again,
''' image bytes included.
''' </summary>
Public Class clsDtbImage
    ''' <summary>
    ''' Values are iPhotoTypes ids.
    ''' </summary>
    Public Enum eFotoTypy
        ''' <summary>
        ''' The id constructor falls back to this value when no photo type is passed, and SaveData
        ''' writes the same id 1 when the type is Nothing.
        ''' </summary>
        eftMainFoto = 1
    End Enum
    Dim lkImageId As Integer
    Dim lkImg As Image
    Dim lkPersonId As Integer
    Dim lkFotoType As clsFotoType
    Dim lkImgTag As String = ""
    Dim lkImgDescription As String = ""
    ''' <summary>
    ''' Set only by LoadData; images created from a file keep False.
    ''' </summary>
    Dim lkImgNotLoaded As Boolean
    Public Sub New(ByVal id As Integer)
        LoadData(id)
    End Sub
    ''' <summary>
    ''' Without a type or person, SaveData stores type 1, person id 0 and an empty description and
    ''' tag.
    ''' </summary>
    Public Sub New(ByVal src As String)
        'vytvoreni noveho obrazku z obrazkoveho formatu
        lkImg = GetImageFromImageFile(src)
        SaveData()
    End Sub
    ''' <summary>
    ''' The photo type is the default one for the given role, and the source path is kept as the
    ''' description.
    ''' </summary>
    Public Sub New(ByVal src As String, ByVal PersonType As clsPersonRole)
        'vytvorni noveho obrazku pro osobu daneho typu
        lkImageId = 0
        lkImgDescription = src
        lkPersonId = 0
        lkFotoType = New clsFotoType(PersonType)
        lkImg = GetImageFromImageFile(src)
        SaveData()
    End Sub
    Public Sub New(ByVal src As String, ByVal tp As clsFotoType, ByVal forPerson As clsPerson)
        'vytvoreni noveho obrazku pro danou osobu
        lkImageId = 0
        lkImgDescription = src
        ' Person id 0 marks an image assigned to no person, which ImgForNonePerson reports as
        ' True.
        If forPerson IsNot Nothing Then lkPersonId = forPerson.PersonId Else lkPersonId = 0
        If tp IsNot Nothing Then lkFotoType = tp Else lkFotoType = New clsFotoType(eFotoTypy.eftMainFoto)
        lkImg = GetImageFromImageFile(src)
        SaveData()
    End Sub
    ''' <summary>
    ''' forPrison must not be Nothing because its PersonOfPrison is read before the call is
    ''' forwarded; a Nothing person is then handled by the forwarded constructor.
    ''' </summary>
    Public Sub New(ByVal src As String, ByVal forPrison As clsPrison, ByVal tp As clsFotoType)
        MyClass.New(src, tp, forPrison.PersonOfPrison)
    End Sub
    Private Sub LoadData(ByVal id As Integer)
        'nacteni dat obrazku z databaze
        Dim MyRS As ADODB.Recordset = VISitorApp.MyDtb.GetRecForRead("SELECT tblPhoto.idPhoto, tblPhoto.PhotoData, tblPhoto.SourceFile, tblPhoto.PhotoDescription, tblPhoto.PhotoForPersonId, tblPhoto.PhotoTypeId, tblPhoto.PhotoTag FROM tblPhoto WHERE (((tblPhoto.idPhoto)=" & id & "));")
        With MyRS
            ' Starts as True so that a missing row also reports the image as not loaded.
            lkImgNotLoaded = True 'vychozi nastaveni, pote je zmeneno podle prubehu nacitani atributu
            If .RecordCount > 0 Then
                lkImageId = id
                'nacteni obrazku
                On Error Resume Next
                lkImg = GetImageFromByteArray(.Fields("PhotoData").Value)
                ' Reflects only the image decode. A null PhotoData fails the conversion and gives
                ' True, while an empty byte array gives a Nothing image with False.
                lkImgNotLoaded = Not (Err.Number = 0)
                'ostatni atributy
                lkFotoType = New clsFotoType(Convert.ToInt32(.Fields("PhotoTypeId").Value))
                lkPersonId = Convert.ToInt32(.Fields("PhotoForPersonId").Value)
                lkImgDescription = .Fields("PhotoDescription").Value & ""
                lkImgTag = .Fields("PhotoTag").Value & ""
            End If
            .Close()
        End With
        MyRS = Nothing
    End Sub
    Private Sub SaveData()
        'ulozeni dat o obrazku do databaze
        Dim MyRs As ADODB.Recordset = VISitorApp.MyDtb.GetRecForWrite("SELECT tblPhoto.idPhoto, tblPhoto.PhotoData, tblPhoto.SourceFile, tblPhoto.PhotoDescription, tblPhoto.PhotoForPersonId, tblPhoto.PhotoTypeId, tblPhoto.PhotoTag FROM tblPhoto WHERE (((tblPhoto.idPhoto)=" & lkImageId & "));")
        If MyRs.RecordCount = 0 Then MyRs.AddNew()
        ' The whole image is encoded and written again on every save, even when only the tag or
        ' description changed.
        MyRs.Fields("PhotoData").Value = GetByteArrayFromImage(lkImg)
        'fot typ
        If lkFotoType IsNot Nothing Then MyRs.Fields("PhotoTypeId").Value = lkFotoType.FotoTypeId Else MyRs.Fields("PhotoTypeId").Value = 1
        'ostatni parametry
        MyRs.Fields("PhotoForPersonId").Value = lkPersonId
        MyRs.Fields("PhotoDescription").Value = lkImgDescription
        MyRs.Fields("PhotoTag").Value = lkImgTag
        'ulozeni
        On Error Resume Next
        MyRs.Update()
        ' The new id is taken only for an insert that succeeded. If the insert fails the id stays
        ' 0, so the next save tries to append again.
        If lkImageId = 0 AndAlso Err.Number = 0 Then lkImageId = Convert.ToInt32(MyRs.Fields("idPhoto").Value)
        'uzavreni prace
        MyRs.Close()
        MyRs = Nothing
    End Sub
    ''' <summary>
    ''' Image.FromFile keeps the file open for as long as the returned Image exists.
    ''' </summary>
    Private Function GetImageFromImageFile(ByVal src As String) As Image
        'vytvoreni obrazku ze zadaneho souboru
        Return Image.FromFile(src)
    End Function
    ''' <summary>
    ''' Encodes a file through GetByteArrayFromImage, so the stored format follows the file's own
    ''' format.
    ''' </summary>
    Private Function GetByteArrayFromImageFile(ByVal src As String) As Byte()
        Return GetByteArrayFromImage(GetImageFromImageFile(src))
    End Function
    Private Function GetByteArrayFromImage(ByVal img As Image) As Byte()
        'vraci pole bytu z obrazku
        If img Is Nothing Then Return New Byte() {}
        Dim MyMemoryStream As New System.IO.MemoryStream
        ' Saving in RawFormat keeps the image's original encoding, so a JPEG stays a JPEG in the
        ' database. An image made in memory has no encoder for its raw format and is stored as PNG.
        If img.RawFormat.Guid = System.Drawing.Imaging.ImageFormat.MemoryBmp.Guid Then
            img.Save(MyMemoryStream, System.Drawing.Imaging.ImageFormat.Png)
        Else
            img.Save(MyMemoryStream, img.RawFormat)
        End If
        GetByteArrayFromImage = MyMemoryStream.GetBuffer
        MyMemoryStream.Close()
    End Function
    Private Function GetImageFromByteArray(ByVal bArray As Byte()) As Image
        'vraci obrazek z pole bytu
        If bArray.Length > 0 Then
            ' The MemoryStream is left open because an Image created from a stream needs that
            ' stream for as long as the image is used.
            Return Image.FromStream(New System.IO.MemoryStream(bArray))
        Else
            ' Gives Nothing without raising an error, so LoadData still marks the image as loaded.
            Return Nothing
        End If
    End Function
    ReadOnly Property DtbImgNotLoaded() As Boolean
        Get
            Return lkImgNotLoaded
        End Get
    End Property
    ReadOnly Property DtbImgId() As Integer
        Get
            Return lkImageId
        End Get
    End Property
    ''' <summary>
    ''' Gives the PictureBox this object's own Image instance; Zoom scales it to fit while keeping
    ''' its aspect ratio.
    ''' </summary>
    Public Sub LoadToPictureBox(ByVal pbox As PictureBox)
        'nahrani obrazku do zadaneho PictureBoxu
        With pbox
            .Image = lkImg
            .SizeMode = PictureBoxSizeMode.Zoom
            .Visible = True
        End With
    End Sub
    ReadOnly Property DtbImgImage() As Image
        'umozni ziskat konkretni obrazek z databaze
        Get
            Return lkImg
        End Get
    End Property
    Property DtbImgDescription() As String
        Get
            Return lkImgDescription
        End Get
        Set(ByVal value As String)
            lkImgDescription = value
            SaveData()
        End Set
    End Property
    ''' <summary>
    ''' True means no person id is stored, that is, lkPersonId is 0.
    ''' </summary>
    ReadOnly Property ImgForNonePerson() As Boolean
        'vraci, zda je obrazek prirazen nejake osobe
        Get
            Return (lkPersonId = 0)
        End Get
    End Property
    Property DtbImgPerson() As clsPerson
        'vraci osobu, se kterou je obrazek asociovan
        Get
            ' Builds and loads a new clsPerson on every read, even when the person id is 0.
            Return New clsPerson(lkPersonId)
        End Get
        Set(ByVal value As clsPerson)
            ' value must not be Nothing; its id is saved to the database at once.
            lkPersonId = value.PersonId
            SaveData()
        End Set
    End Property
    Property DtbImgFotoType() As clsFotoType
        Get
            Return lkFotoType
        End Get
        Set(ByVal value As clsFotoType)
            lkFotoType = value
            SaveData()
        End Set
    End Property
    Property DtbImgTag() As String
        Get
            Return lkImgTag
        End Get
        Set(ByVal value As String)
            lkImgTag = value
            SaveData()
        End Set
    End Property
    ''' <summary>
    ''' Changes person and type together with a single save instead of the two saves the separate
    ''' setters would cause.
    ''' </summary>
    Public Sub SetData(ByVal imgPerson As clsPerson, ByVal imgFotoType As clsFotoType)
        'nastaveni dat obrazku
        lkPersonId = imgPerson.PersonId
        lkFotoType = imgFotoType
        SaveData()
    End Sub
    Public Sub SetData(ByVal imgDescription As String, ByVal imgTag As String)
        lkImgDescription = imgDescription
        lkImgTag = imgTag
        SaveData()
    End Sub
    ''' <summary>
    ''' Returns False when the query does not find exactly one row or the delete fails. The object
    ''' keeps its id, so a later save finds no row, appends a new one and leaves lkImageId
    ''' unchanged.
    ''' </summary>
    Public Function DeleteFromDatabase() As Boolean
        'vymaz obrazek z databaze
        Dim MyRS As ADODB.Recordset = VISitorApp.MyDtb.GetRecForWrite("SELECT tblPhoto.idPhoto FROM tblPhoto WHERE (((tblPhoto.idPhoto)=" & lkImageId & "));")
        With MyRS
            If .RecordCount = 1 Then
                On Error Resume Next
                .Delete()
                DeleteFromDatabase = (Err.Number = 0)
            End If
            .Close()
        End With
    End Function
    ''' <summary>
    ''' The new image is saved at once; Nothing is stored as an empty byte array.
    ''' </summary>
    Public Sub ChangeImage(ByVal img As Image)
        'upraveni obrazku
        lkImg = img
        SaveData()
    End Sub
End Class
''' <summary>
''' Read-only photo type, chosen either by id or as the default type for a person role.
''' </summary>
Public Class clsFotoType
    'trida reprezntujici typy fotografii v systemu VISitor
    Dim lkFotoTypeId As Integer 'index v hlavni tabulce
    Dim lkFotoTypeName As String 'jmeno typu fotografie
    Dim lkFotoTypeDestinationRole As clsPersonRole 'cilova roel na kterou se vztahuje
    Public Sub New(ByVal id As Integer)
        LoadData(id)
    End Sub
    Public Sub New(ByVal pt As clsPersonRole)
        'vytvoreni z cilove osoby
        LoadData(GetDefaultPhotoTypeForPersonRole(pt))
    End Sub
    ''' <summary>
    ''' Takes the Level 1 type for the role's id, using the first row if there are several. A role
    ''' with no Level 1 type gets id 1.
    ''' </summary>
    Private Function GetDefaultPhotoTypeForPersonRole(ByVal PrsRole As clsPersonRole) As Integer
        'nacte defualt nacitany systemovy typ fotografie pro danou roli osoby
        Dim MyRS As ADODB.Recordset = VISitorApp.MyDtb.GetRecForRead("SELECT iPhotoTypes.iPhotoType " &
                                                                        "FROM iPhotoTypes " &
                                                                        "WHERE (((iPhotoTypes.Level)=1) AND ((iPhotoTypes.PersonRole)=" & PrsRole.PersonRoleId & "));")
        If MyRS.RecordCount = 0 Then GetDefaultPhotoTypeForPersonRole = 1 Else GetDefaultPhotoTypeForPersonRole = Convert.ToInt32(MyRS.Fields("iPhotoType").Value)
        MyRS.Close()
    End Function
    Private Sub LoadData(ByVal id As Integer)
        'nacte atributy objektu
        Dim MyRS As ADODB.Recordset = VISitorApp.MyDtb.GetRecForRead("SELECT iPhotoTypes.iPhotoType, iPhotoTypes.PhotoType, iPhotoTypes.PersonRole FROM iPhotoTypes WHERE ((iPhotoTypes.iPhotoType)=" & id & ");")
        With MyRS
            If .RecordCount > 0 Then
                lkFotoTypeId = id
                lkFotoTypeName = .Fields("PhotoType").Value & ""
                ' Each photo type also loads its target role, which costs one more query.
                lkFotoTypeDestinationRole = New clsPersonRole(Convert.ToInt32(.Fields("PersonRole").Value))
            End If
            .Close()
        End With
        MyRS = Nothing
    End Sub
    ReadOnly Property FotoTypeId() As Integer
        Get
            Return lkFotoTypeId
        End Get
    End Property
    ReadOnly Property FotoTypeName() As String
        Get
            Return lkFotoTypeName
        End Get
    End Property
    ReadOnly Property FotoTypePersonType() As clsPersonRole
        Get
            Return lkFotoTypeDestinationRole
        End Get
    End Property
End Class
''' <summary>
''' Read-only rank loaded by id, holding its name, shortcut, level, armed flag and service rank.
''' </summary>
Public Class clsArmed
    'Trida prdstavujici stav ozbrojneni zamestnanci
    Dim lkArmedId As Integer 'index hodnosti v db
    Dim lkArmedName As String 'Jmeno hodnosti
    Dim lkArmedShort As String 'zkratka
    Dim lkArmedLevel As Integer 'uroven v hierarchii
    Dim lkIsArmed As Boolean 'zda je ozbrojena 
    Dim lkSluzHodnost As clsSluzHodnost
    Public Sub New(ByVal id As Integer)
        LoadData(id)
    End Sub
    Private Sub LoadData(ByVal id As Integer)
        'nacteni atributu hodnosti
        Dim MyRs As ADODB.Recordset = VISitorApp.MyDtb.GetRecForRead("SELECT emp_iHodnost.idHodnost, emp_iHodnost.Hodnost, emp_iHodnost.Shortcut, emp_iHodnost.SluzHodnost, emp_iHodnost.Level, emp_iHodnost.IsArmed FROM emp_iHodnost WHERE (((emp_iHodnost.idHodnost)=" & id & "));")
        With MyRs
            If .RecordCount > 0 Then
                lkArmedId = id
                lkArmedName = .Fields("Hodnost").Value & ""
                lkArmedShort = .Fields("Shortcut").Value & ""
                ' Level 0 means an unspecified rank (see UnspecifiedArmed).
                lkArmedLevel = .Fields("Level").Value
                lkIsArmed = .Fields("IsArmed").Value
                'urceni sluzebni hodnosti
                lkSluzHodnost = New clsSluzHodnost(Convert.ToInt32(.Fields("SluzHodnost").Value))
            End If
            .Close()
        End With
        MyRs = Nothing
    End Sub
    ReadOnly Property SluzHodnost() As clsSluzHodnost
        Get
            Return lkSluzHodnost
        End Get
    End Property
    ReadOnly Property IsArmed() As Boolean
        Get
            Return lkIsArmed
        End Get
    End Property
    ReadOnly Property ArmedLevel() As Integer
        Get
            Return lkArmedLevel
        End Get
    End Property
    ReadOnly Property UnspecifiedArmed() As Boolean
        Get
            Return lkArmedLevel = 0
        End Get
    End Property
    ReadOnly Property ArmedId() As Integer
        Get
            Return lkArmedId
        End Get
    End Property
    ReadOnly Property ArmedName() As String
        Get
            Return lkArmedName
        End Get
    End Property
    ReadOnly Property ArmedShort() As String
        Get
            Return lkArmedShort
        End Get
    End Property
End Class
''' <summary>
''' Read-only employee class loaded by id. Related rank, service function and higher class are kept
''' as ids and turned into objects only when a property is read.
''' </summary>
Public Class clsEmployClass
    'trida reprezentujici tridu zamestnance vezenske sluzby
    Dim lkEmpClassId As Integer 'index tridy
    Dim lkEmpClassName As String 'nazev
    Dim lkEmpClassShrtName As String 'kratky nazev
    Dim lkEmpClassLevel As Integer 'uroven
    Dim lkEmpClassNextHigherId As Integer 'vyssi trida, zde je ulozen index v tabulce
    Dim lkIsCivil As Boolean 'zda se jedna o civilni
    Dim lkArmedIndex As Integer 'index v tabulce o stupni ozbrojeni
    Dim lkSFce As Integer 'sluzebni funkce
    Dim lkDiscPower As Integer 'pravomoc k potrestani pri disciplinarnich prestupcich
    Dim lkCanBeVisitHeadMaster As Boolean 'informace o tom, zda muze vest n.v.
    Dim lkActivities As ArrayList
    Public Sub New(ByVal id As Integer)
        LoadData(id)
    End Sub
    Private Sub LoadData(ByVal id As Integer)
        'nacteni dat
        Dim MyRS As ADODB.Recordset = VISitorApp.MyDtb.GetRecForRead("SELECT emp_iEmployClass.idEmployJob, emp_iEmployClass.JobsClassName, emp_iEmployClass.Shortcut, emp_iEmployClass.Level, emp_iEmployClass.NextHigher, emp_iEmployClass.IsCivil, emp_iEmployClass.Armed, emp_iEmployClass.SFce, emp_iEmployClass.DiscPwr, emp_iEmployClass.CanBeVisitHeadMaster FROM emp_iEmployClass WHERE (((emp_iEmployClass.idEmployJob)=" & id & "));")
        With MyRS
            If .RecordCount > 0 Then
                ' The error handler means a null or unconvertible column skips only its own
                ' assignment and leaves that field at its default, while the id is always set
                ' first.
                On Error Resume Next
                lkEmpClassId = id
                lkEmpClassName = .Fields("JobsClassName").Value & ""
                lkEmpClassShrtName = .Fields("Shortcut").Value & ""
                lkEmpClassLevel = .Fields("Level").Value
                ' 0 means there is no higher class; NextHigher returns Nothing in that case.
                lkEmpClassNextHigherId = .Fields("NextHigher").Value
                lkIsCivil = .Fields("IsCivil").Value
                lkArmedIndex = .Fields("Armed").Value
                lkSFce = .Fields("SFce").Value
                lkDiscPower = .Fields("DiscPwr").Value
                lkCanBeVisitHeadMaster = .Fields("CanBeVisitHeadMaster").Value
            End If
            .Close()
        End With
        MyRS = Nothing
    End Sub
    ReadOnly Property Activities() As ArrayList
        Get
            'vrati seznam aktivit, ke kterym ma trida opravneni
            Static ActivitiesLoaded As Boolean = False
            If Not ActivitiesLoaded Then
                lkActivities = New ArrayList
                ' Only activities whose permission has CanDo set to True are listed; a class with
                ' none gives an empty list.
                Dim MyRS As ADODB.Recordset = VISitorApp.MyDtb.GetRecForRead("SELECT app_tblEmployClassPermissions.Activity, app_tblEmployClassPermissions.CanDo FROM app_tblEmployClassPermissions WHERE (((app_tblEmployClassPermissions.EmpClass)=" & lkEmpClassId & ") AND ((app_tblEmployClassPermissions.CanDo)=True));")
                With MyRS
                    If .RecordCount > 0 Then
                        For i As Integer = 1 To .RecordCount
                            lkActivities.Add(New clsActivityOfUser(Convert.ToInt32(.Fields("Activity").Value)))
                            .MoveNext()
                        Next
                    End If
                    .Close()
                End With
                MyRS = Nothing
                ActivitiesLoaded = True
            End If
            Return lkActivities
        End Get
    End Property
    ReadOnly Property EmployClassId() As Integer
        Get
            Return lkEmpClassId
        End Get
    End Property
    ReadOnly Property EmployClassName() As String
        Get
            Return lkEmpClassName
        End Get
    End Property
    ReadOnly Property EmployClassShrtName() As String
        Get
            Return lkEmpClassShrtName
        End Get
    End Property
    ReadOnly Property Level() As Integer
        Get
            Return lkEmpClassLevel
        End Get
    End Property
    ReadOnly Property UnspecificEClass() As Boolean
        Get
            Return lkEmpClassLevel = 0
        End Get
    End Property
    ReadOnly Property NextHigher() As clsEmployClass
        Get
            ' Builds a new class object with its own query on every read. For example, NextHigher
            ' 5 loads class 5, and its NextHigher can be read in turn to climb the hierarchy until
            ' 0 is reached.
            Return If(lkEmpClassNextHigherId = 0, Nothing, New clsEmployClass(lkEmpClassNextHigherId))
        End Get
    End Property
    ReadOnly Property IsCivil() As Boolean
        Get
            Return lkIsCivil
        End Get
    End Property
    ReadOnly Property IsArmed() As Boolean
        Get
            ' Treats only index values above 1 as armed, so 0 and 1 both give False and 2 gives
            ' True.
            Return lkArmedIndex > 1
        End Get
    End Property
    ReadOnly Property ArmedIndex() As Integer
        Get
            Return lkArmedIndex
        End Get
    End Property
    ReadOnly Property Armed() As clsArmed
        Get
            ' Creates and loads a new rank object on every read rather than caching one.
            Return New clsArmed(lkArmedIndex)
        End Get
    End Property
    ReadOnly Property SFce() As clsSluzHodnost
        Get
            ' Builds a clsSluzHodnost from the stored SFce index with a fresh query on every read.
            Return New clsSluzHodnost(lkSFce)
        End Get
    End Property
    ReadOnly Property SFceindex() As Integer
        Get
            Return lkSFce
        End Get
    End Property
    ReadOnly Property PowerOfDiscipline() As Integer
        Get
            Return lkDiscPower
        End Get
    End Property
    ReadOnly Property CanBeVisitHeadMaster() As Boolean
        Get
            Return lkCanBeVisitHeadMaster
        End Get
    End Property
End Class
