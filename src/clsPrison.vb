''' <summary>
''' Represents one prisoner record keyed by idPrison. The constructor reads the row to get the
''' person and validity, then builds a clsPrisonData that owns the type, status, VIS code and moving
''' history, and most properties here just delegate to that object. Photo access goes through
''' clsPrisonFotos, which is created on first use and kept for the life of this object, and
''' AllPrisonFotos turns that list into images once. MovePrison writes a new moving row and then
''' makes clsPrisonData reload its history, so CurrentRoom reflects the move.
''' </summary>
Public Class clsPrison
    Private lkPrisonID As Int32
    Private lkPerson As clsPerson
    Private lkPlatnost As clsValidity
    Private lkPrisonData As clsPrisonData

    Public ReadOnly Property AllPrisonFotos() As ArrayList
        Get
            Dim vrx As Integer
            With Me.PrisonFotos
                ' Static locals live per instance, so the image list is built on the first read
                ' only, in the same order as PrisonFotos.
                Static vr As ArrayList = New ArrayList
                Static vrSetup As Boolean = False
                If Not vrSetup Then
                    If .PrisonFotosCount > 0 Then
                        For vrx = 0 To .PrisonFotosCount - 1
                            vr.Add(New clsDtbImage(.PrisonFoto(vrx).FotoID))
                        Next
                    End If
                    vrSetup = True
                End If
                Return vr
            End With
        End Get
    End Property

    Public Sub New(ByVal id As Int32)
        MyBase.New()
        LoadData(id)
    End Sub

    Private Sub LoadData(ByVal id As Int32)
        Dim rs As ADODB.Recordset = VISitorApp.MyDtb.GetRecForRead("SELECT prison_tblPrisons.idPrison, prison_tblPrisons.PersonId, prison_tblPrisons.PrisonType, prison_tblPrisons.VISkod, prison_tblPrisons.Platnost FROM prison_tblPrisons WHERE (((prison_tblPrisons.idPrison)=" & id & "));")
        With rs
            ' If no row matches, every field keeps its default, so lkPrisonID stays 0 and lkPerson
            ' and lkPrisonData stay Nothing.
            If .RecordCount > 0 Then
                lkPrisonID = id
                lkPerson = New clsPerson(Convert.ToInt32(.Fields("PersonId").Value))
                ' From here to the end of the method an error is skipped and the next line runs,
                ' so a failing validity lookup still lets lkPrisonData be created.
                On Error Resume Next
                lkPlatnost = New clsValidity(Convert.ToInt32(.Fields("Platnost").Value))
                lkPrisonData = New clsPrisonData(lkPrisonID)
            End If
            .Close()
        End With
    End Sub

    Private Sub SaveData()

    End Sub

    Public ReadOnly Property PersonOfPrison() As clsPerson
        Get
            Return lkPerson
        End Get
    End Property

    Public ReadOnly Property PrisonId() As Integer
        Get
            Return lkPrisonID
        End Get
    End Property


    Public Property PrisonType() As clsPrisonType
        Get
            Return lkPrisonData.PrisonType
        End Get
        Set(value As clsPrisonType)
            lkPrisonData.PrisonType = value
        End Set
    End Property

    Public Property PrisonStatus() As clsPrisonStatus
        Get
            Return lkPrisonData.PrisonStatus
        End Get
        Set(value As clsPrisonStatus)
            lkPrisonData.PrisonStatus = value
        End Set
    End Property


    Public ReadOnly Property PrisonData() As clsPrisonData
        Get
            Return lkPrisonData
        End Get
    End Property

    Public Property VISkod() As String
        Get
            Return lkPrisonData.VISkod
        End Get
        Set(value As String)
            lkPrisonData.VISkod = value
        End Set
    End Property

    Public ReadOnly Property CurrentRoom() As clsPrisonRoom
        Get
            Return lkPrisonData.CurrentRoom
        End Get
    End Property

    Public Sub MovePrison(ByVal DestinationRoom As clsPrisonRoom)
        Dim oDateNow As DateTime = Now
        ' Every stay that is valid now must end before the new one is inserted.
        ' UpdateMovingHistory walks the stays newest first and keeps the last valid one it meets,
        ' so an old stay left open would win over the new one.
        If lkPrisonData.MovingHistory.Count > 0 Then
            For vrx As Integer = 0 To lkPrisonData.MovingHistory.Count - 1
                Dim Y As clsPrisonMovingItem = CType(lkPrisonData.MovingHistory(vrx), clsPrisonMovingItem)
                If Y.IsCurrentLiving Then Y.Validate.StopValidNow()
            Next
        End If
        With VISitorApp.MyDtb.GetRecForWrite("SELECT pev_tblPrisonMoving.PrisonId, pev_tblPrisonMoving.RoomId, pev_tblPrisonMoving.ValidityId, pev_tblPrisonMoving.Added, pev_tblPrisonMoving.AddedBy FROM pev_tblPrisonMoving;")
            .AddNew()
            .Fields("PrisonId").Value = lkPrisonID
            .Fields("RoomId").Value = DestinationRoom.RoomId
            ' The new stay starts at the same moment stored in Added and runs to 12/31/9999, so it
            ' stays valid until a later move stops it.
            .Fields("ValidityId").Value = New clsValidity(True, oDateNow, #12/31/9999#, True).ValidityId
            .Fields("Added").Value = oDateNow
            .Update()
            .Close()
        End With
        ' Reloading rebuilds MovingHistory and CurrentRoom from the table, so after this call both
        ' reflect the destination room.
        lkPrisonData.UpdateMovingHistory()
    End Sub

#Region "Prison Foto"

    ''' <summary>
    ''' adresář miniatur fotek vězně
    ''' </summary>
    Public ReadOnly Property PrisonFotos() As clsPrisonFotos
        Get
            ' Created once per instance with lkPrisonID as it was at that time, and every later
            ' read returns the same object.
            Static vr As clsPrisonFotos
            Static vrSetup As Boolean
            If Not vrSetup Then
                vr = New clsPrisonFotos(lkPrisonID)
                vrSetup = True
            End If
            Return vr
        End Get
    End Property

#End Region

    Public Sub ShowDetailForm(owner As System.Windows.Forms.IWin32Window)
        Using NewFrm As New frmPrisonDetail
            NewFrm.ShowDialog(Me, owner)
        End Using
    End Sub


    Public ReadOnly Property PrisonName() As String
        Get
            ' If building the name fails, execution resumes after the Return and the property
            ' yields an empty string.
            On Error Resume Next
            Return PersonOfPrison.Jmeno.FullName(clsPersonName.eStylZobrazeniJmena.szjPrijmeniJmeno)
            If Err.Number <> 0 Then
                PrisonName = ""
            End If
        End Get
    End Property

End Class
