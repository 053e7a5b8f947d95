''' <summary>
''' Links one stored image to a prisoner as one row of pev_tblPrisonPhotos, with a photo type and
''' main and miniature flags. An object can be built from a row id, from an open recordset's current
''' fields without a further query, or as a new link that is written immediately. Every change to a
''' flag, the type or the image goes through SaveData at once. SaveData adds the row when none has
''' the current id and otherwise overwrites it. The related prisoner, image and type objects are
''' created lazily.
''' </summary>
Public Class clsPrisonFoto

    Public Sub New(ByVal id As Integer)
        MyBase.New()
        LoadData(id)
    End Sub

    ''' <summary>
    ''' Writing in the constructor means the returned object already has its database id, provided
    ''' the insert succeeded.
    ''' </summary>
    Public Sub New(ByVal PrisonId As Integer, ByVal dtbFotoId As Integer, ByVal FotoTypeId As Integer, Optional ByVal IsMainFoto As Boolean = False, Optional ByVal UseAsMini As Boolean = False)
        MyBase.New()
        lkPrisonFotoTypeID = 0
        lkPrisonID = PrisonId
        lkFotoID = dtbFotoId
        lkPrisonFotoTypeID = FotoTypeId
        lkIsMainPrisonFoto = IsMainFoto
        lkUseAsMiniFoto = UseAsMini
        SaveData()
    End Sub

    ''' <summary>
    ''' Reads the current record only, and the caller moves the cursor. clsPrisonFotos uses this to
    ''' avoid one query per photo.
    ''' </summary>
    Public Sub New(ByVal flds As ADODB.Fields)
        MyBase.New()
        lkPrisonFotoID = Convert.ToInt32(flds("idPrisonPhoto").Value)
        lkPrisonID = Convert.ToInt32(flds("PrisonId").Value)
        lkFotoID = Convert.ToInt32(flds("PhotoId").Value)
        lkPrisonFotoTypeID = Convert.ToInt32(flds("PhotoType").Value)
        lkIsMainPrisonFoto = flds("IsMainPhoto").Value
        lkUseAsMiniFoto = flds("UseAsMiniPhoto").Value
    End Sub

    Private Sub SaveData()
        With VISitorApp.MyDtb.GetRecForWrite("SELECT pev_tblPrisonPhotos.* FROM pev_tblPrisonPhotos WHERE (((pev_tblPrisonPhotos.idPrisonPhoto)=" & lkPrisonFotoID & "));")
            ' A new object has id 0 here. When the query finds no row, the creator and timestamp
            ' are set, and these two fields are written only on insert.
            If .RecordCount = 0 Then
                .AddNew()
                .Fields("AddedBy").Value = VISitorApp.CurrentAppUser.UserId
                .Fields("Added").Value = Now
            End If
            .Fields("PrisonId").Value = lkPrisonID
            .Fields("PhotoId").Value = lkFotoID
            .Fields("PhotoType").Value = lkPrisonFotoTypeID
            .Fields("IsMainPhoto").Value = lkIsMainPrisonFoto
            .Fields("UseAsMiniPhoto").Value = lkUseAsMiniFoto
            ' Errors from Update onward are skipped. A failed insert leaves lkPrisonFotoID at 0,
            ' so the next save tries to insert again.
            On Error Resume Next
            .Update()
            If Err.Number = 0 And lkPrisonFotoID = 0 Then
                lkPrisonFotoID = Convert.ToInt32(.Fields("idPrisonPhoto").Value)
            End If
            .Close()
        End With
    End Sub

    Private Sub LoadData(ByVal id As Integer)
        With VISitorApp.MyDtb.GetRecForRead("SELECT pev_tblPrisonPhotos.PhotoType, pev_tblPrisonPhotos.PrisonId, pev_tblPrisonPhotos.PhotoId, pev_tblPrisonPhotos.IsMainPhoto, pev_tblPrisonPhotos.UseAsMiniPhoto, pev_tblPrisonPhotos.Added, pev_tblPrisonPhotos.AddedBy FROM pev_tblPrisonPhotos WHERE (((pev_tblPrisonPhotos.idPrisonPhoto)=" & id & "));")
            ' If no row matches, all fields keep their defaults, including a photo id of 0.
            If .RecordCount > 0 Then
                lkPrisonFotoID = id
                lkPrisonID = Convert.ToInt32(.Fields("PrisonId").Value)
                lkFotoID = Convert.ToInt32(.Fields("PhotoId").Value)
                lkPrisonFotoTypeID = Convert.ToInt32(.Fields("PhotoType").Value)
                lkIsMainPrisonFoto = .Fields("IsMainPhoto").Value
                lkUseAsMiniFoto = .Fields("UseAsMiniPhoto").Value
            End If
            .Close()
        End With
    End Sub


#Region "properties"
    Private lkPrisonFotoID As Int32
    Public ReadOnly Property PrisonFotoId() As Integer
        Get
            Return lkPrisonFotoID
        End Get
    End Property

    Private lkPrisonID As Int32
    Public ReadOnly Property PrisonId() As Integer
        Get
            Return lkPrisonID
        End Get
    End Property

    Public ReadOnly Property Prison() As clsPrison
        Get
            ' These Static caches are per instance, so Prison, Foto and PrisonFotoType load once.
            ' After ReplaceFoto or a change of type id, the cached objects still show the old
            ' values.
            Static prs As Boolean = False
            Static vr As clsPrison = Nothing
            If Not prs Then
                vr = New clsPrison(lkPrisonID)
                prs = True
            End If
            Return vr
        End Get
    End Property

    Public ReadOnly Property Foto() As clsDtbImage
        Get
            Static prs As Boolean = False
            Static vr As clsDtbImage = Nothing
            If Not prs Then
                vr = New clsDtbImage(lkFotoID)
                prs = True
            End If
            Return vr
        End Get
    End Property

    Private lkFotoID As Int32
    Public ReadOnly Property FotoID() As Integer
        Get
            Return lkFotoID
        End Get
    End Property

    Public Property PrisonFotoType() As clsFotoType
        Get
            Static prs As Boolean = False
            Static vr As clsFotoType = Nothing
            If Not prs Then
                vr = New clsFotoType(lkPrisonFotoTypeID)
                prs = True
            End If
            Return vr
        End Get
        Set(value As clsFotoType)
            ' Going through PrisonFotoTypeID means a type with the same id causes no save.
            PrisonFotoTypeID = value.FotoTypeId
        End Set
    End Property

    Private lkPrisonFotoTypeID As Int32
    Public Property PrisonFotoTypeID() As Integer
        Get
            Return lkPrisonFotoTypeID
        End Get
        Set(ByVal value As Integer)
            If value <> lkPrisonFotoTypeID Then
                lkPrisonFotoTypeID = value
                ' Each setter in this region writes the whole row, so changing two flags costs two
                ' database updates.
                SaveData()
            End If
        End Set
    End Property

    Private lkIsMainPrisonFoto As Boolean
    Public Property IsMainPrisonFoto() As Boolean
        Get
            Return lkIsMainPrisonFoto
        End Get
        Set(ByVal value As Boolean)
            If lkIsMainPrisonFoto <> value Then
                lkIsMainPrisonFoto = value
                SaveData()
            End If
        End Set
    End Property

    Private lkUseAsMiniFoto As Boolean
    Public Property UseAsMiniFoto() As Boolean
        Get
            Return lkUseAsMiniFoto
        End Get
        Set(ByVal value As Boolean)
            If lkUseAsMiniFoto <> value Then
                lkUseAsMiniFoto = value
                SaveData()
            End If
        End Set
    End Property

#End Region

    Public Sub ReplaceFoto(ByVal newFoto As clsDtbImage)
        ' Only the reference changes, and the image linked before is left as it is.
        lkFotoID = newFoto.DtbImgId
        SaveData()
    End Sub

    Public Function RemovePrisonFoto() As Boolean
        With VISitorApp.MyDtb.GetRecForWrite("SELECT pev_tblPrisonPhotos.idPrisonPhoto FROM pev_tblPrisonPhotos WHERE (((pev_tblPrisonPhotos.idPrisonPhoto)=" & lkPrisonFotoID & "));")
            ' Returns True only when the row existed and Delete raised no error; with no row, the
            ' default False is returned. This object keeps its fields and stays in any loaded
            ' clsPrisonFotos list.
            If .RecordCount > 0 Then
                On Error Resume Next
                .Delete()
                Return Err.Number = 0
            End If
        End With
    End Function

End Class
