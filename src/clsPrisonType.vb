''' <summary>
''' Loads one prisoner type row from prison_iPrisonTypes and builds its related main type, Vazba and
''' Trest objects from the ids in that row; each of these reads its own table. Only the colour can
''' be changed: ColorOfPrisonType stores it as an ARGB integer, and SaveData writes that one column
''' back. A failed save reloads the row instead of reporting the error.
''' </summary>
Public Class clsPrisonType
    Private lkPTid As Integer
    Private lkPTname As String
    Private lkMainType As clsMainPrisonType
    Private lkDataForVazba As clsPrisonTypeVazba
    Private lkDataForTrest As clsPrisonTypeTrest
    Private lkMaxInvitations As Integer
    Private lkImageOfType As Integer
    Private lkColorOfType As Integer
    '##
    '## Public methods
    '##

    '## Private methods
    '##
    Sub New(id As Integer)
        '-----------------------------------------------------
        '-----------------------------------------------------
        '-- Create new class-instance and load defined data
        '-----------------------------------------------------
        '-----------------------------------------------------

        LoadData(id)
    End Sub
    ''' <summary>
    ''' Selects every column. If no row has the given id, the fields stay at their defaults and the
    ''' three related objects stay Nothing.
    ''' </summary>
    Private Sub LoadData(id As Integer)
        '-----------------------------------------------------
        '-----------------------------------------------------
        '-- Load defined data from datatbase to class parametr(s)
        '-----------------------------------------------------
        '-----------------------------------------------------

        Dim rc As ADODB.Recordset

        rc = VISitorApp.MyDtb.GetRecForRead("SELECT prison_iPrisonTypes.* FROM prison_iPrisonTypes WHERE (((prison_iPrisonTypes.idPrisonType)=" & id & "));")
        With rc
            If .RecordCount > 0 Then
                lkPTid = id
                lkPTname = .Fields("PrisonType").Value
                ' All three related objects are constructed here, so loading one type issues three
                ' further queries.
                lkMainType = New clsMainPrisonType(.Fields("MainPrisonType").Value)
                lkDataForVazba = New clsPrisonTypeVazba(.Fields("Vazba").Value)
                lkDataForTrest = New clsPrisonTypeTrest(.Fields("Trest").Value)
                lkImageOfType = .Fields("ptImage").Value
                lkColorOfType = .Fields("ptColor").Value
                lkMaxInvitations = Convert.ToInt32(.Fields("VisitMaxInvitations").Value)
            End If
        End With
        rc.Close()
        rc = Nothing
    End Sub
    ''' <summary>
    ''' Writes only ptColor, although the query selects more columns. The colour setter calls this
    ''' on every assignment, even when the colour is unchanged.
    ''' </summary>
    Private Sub SaveData()
        '-----------------------------------------------------
        '-----------------------------------------------------
        '-- save data fro class parametr(s)
        '-----------------------------------------------------
        '-----------------------------------------------------

        Dim rc As ADODB.Recordset

        rc = VISitorApp.MyDtb.GetRecForWrite("SELECT prison_iPrisonTypes.PrisonType, prison_iPrisonTypes.MainPrisonType, prison_iPrisonTypes.Vazba, prison_iPrisonTypes.Trest, prison_iPrisonTypes.ptImage, prison_iPrisonTypes.ptColor FROM prison_iPrisonTypes WHERE (((prison_iPrisonTypes.idPrisonType)=" & lkPTid & "));")
        With rc
            If .RecordCount > 0 Then
                .Fields("ptColor").Value = lkColorOfType
                On Error Resume Next
                .Update()
                ' On failure, the stored values, including the old colour, are reloaded and the
                ' error is not passed on. Afterwards the caller sees the previous colour with no
                ' exception.
                If Err.Number <> 0 Then
                    LoadData(lkPTid)
                End If
            Else
                '?? nemelo by nastat
            End If
        End With
        rc.Close()
        rc = Nothing

    End Sub
    '##
    '## Destructor
    '##

    '##
    '##  Property procedures
    '##
    ReadOnly Property PrisonTypeId As Integer
        Get
            Return lkPTid
        End Get
    End Property
    ReadOnly Property PrisonTypeName As String
        Get
            Return lkPTname
        End Get
    End Property
    ReadOnly Property ToString As String
        Get
            Return lkPTname
        End Get
    End Property
    ReadOnly Property MainPrisonType As clsMainPrisonType
        Get
            Return lkMainType
        End Get
    End Property
    ReadOnly Property ForTypeVazba As clsPrisonTypeVazba
        Get
            Return lkDataForVazba
        End Get
    End Property
    ReadOnly Property ForTypeTrest As clsPrisonTypeTrest
        Get
            Return lkDataForTrest
        End Get
    End Property
    ReadOnly Property ImageOfPrisonType As Image
        Get
            Return Nothing
        End Get
    End Property
    Property ColorOfPrisonType As Color
        Get
            ' Round trip: setting Color.Red stores ToArgb -65536, and FromArgb(-65536) returns a
            ' colour with the same ARGB value and full alpha, though not the named Color.Red
            ' instance.
            Return Color.FromArgb(lkColorOfType)
        End Get
        Set(value As Color)
            lkColorOfType = value.ToArgb
            SaveData()
        End Set
    End Property
    ReadOnly Property MaxCountOfVisitInvitations As Integer
        Get
            Return lkMaxInvitations
        End Get
    End Property
End Class
