' Reads and writes the block record of one visit day in visit_tblBlockedVisit through ADODB
' recordsets. Each constructor runs its own query, one by visit day and one by block row id, and
' hands the recordset to a shared loader that fills the fields. IsBlocked combines the row id, the
' stored flag and the validity record. SetVisitDayBlocked inserts or overwrites the day's row and
' then reloads by the saved row id, so the fields show what the database holds after the write.
Imports ADODB

Public Class clsVisitDayBlockedInfo
    Dim lkVisitDayId As Integer

    Dim lkBlockedId As Integer
    Dim lkIsBlocked As Boolean
    Dim lkBlockedReason As String
    Dim lkBlockedBy As clsAppUser
    Dim lkBlockedWen As DateTime

    Dim lkValidate As clsValidity


    Sub New(VisitDay As clsVisitDay)
        Call LoadData(VisitDay)
    End Sub
    Sub New(id As Integer)
        Call LoadData(id)
    End Sub

    Private Sub LoadData(VisitDay As clsVisitDay)
        ' The visit day id is concatenated into the SQL, so the query returns the block rows whose
        ' VisitReal matches that day.
        Dim myRec As Recordset = VISitorApp.MyDtb.GetRecForRead("SELECT visit_tblBlockedVisit.idBlockedViRe, visit_tblBlockedVisit.VisitReal, visit_tblBlockedVisit.DayVisit, visit_tblBlockedVisit.Blocked, visit_tblBlockedVisit.BlockedBy, visit_tblBlockedVisit.BlockedForReason, visit_tblBlockedVisit.Added, visit_tblBlockedVisit.Validate FROM visit_tblBlockedVisit WHERE (((visit_tblBlockedVisit.VisitReal)=" & VisitDay.VisitDayId & "));")
        ' The day id is kept even when no block row exists, so that SetVisitDayBlocked can still
        ' create one for this day.
        lkVisitDayId = VisitDay.VisitDayId
        Call LoadData(myRec)
        myRec.Close()
    End Sub
    Private Sub LoadData(id As Integer)
        Dim myRec As Recordset = VISitorApp.MyDtb.GetRecForRead("SELECT visit_tblBlockedVisit.idBlockedViRe, visit_tblBlockedVisit.VisitReal, visit_tblBlockedVisit.DayVisit, visit_tblBlockedVisit.Blocked, visit_tblBlockedVisit.BlockedBy, visit_tblBlockedVisit.BlockedForReason,  visit_tblBlockedVisit.Added, visit_tblBlockedVisit.Validate FROM visit_tblBlockedVisit WHERE (((visit_tblBlockedVisit.idBlockedViRe)=" & id & "));")
        Call LoadData(myRec)
        myRec.Close()
    End Sub
    ''' <summary>
    ''' Reads only the current row. Under On Error Resume Next, a field that fails to convert, such
    ''' as a DBNull passed to Convert.ToInt32, is skipped and keeps its previous value while loading
    ''' continues.
    ''' </summary>
    Private Sub LoadData(rs As Recordset)

        ' A RecordCount of -1, which ADO reports when it cannot count rows, also takes the reset
        ' branch.
        If rs.RecordCount > 0 Then
            On Error Resume Next
            lkBlockedId = Convert.ToInt32(rs.Fields("idBlockedViRe").Value)

            lkVisitDayId = Convert.ToInt32(rs.Fields("VisitReal").Value)

            lkIsBlocked = CBool(rs.Fields("Blocked").Value)


            lkBlockedBy = New clsAppUser(Convert.ToInt32(rs.Fields("BlockedBy").Value))

            lkBlockedWen = CDate(rs.Fields("Added").Value)
            ' Appending "" turns a DBNull reason into an empty string.
            lkBlockedReason = rs.Fields("BlockedForReason").Value & ""


            lkValidate = New clsValidity(Convert.ToInt32(rs.Fields("Validate").Value))

        Else
            ' Nothing gives 0, False and DateTime.MinValue for these value types. lkVisitDayId is
            ' deliberately left unchanged.
            lkBlockedId = Nothing
            lkIsBlocked = Nothing
            lkBlockedBy = Nothing
            lkBlockedWen = Nothing
            lkBlockedReason = ""
            lkValidate = Nothing
        End If

    End Sub


    ReadOnly Property IsBlocked As Boolean
        Get
            ' True only when a row was loaded (id not 0), its Blocked flag is set and the validity
            ' record reports valid now. OrElse stops at the first failing test.
            If BlockedId = 0 OrElse Not lkIsBlocked OrElse Not lkValidate.IsValidNow Then
                Return False
            Else
                Return True
            End If
        End Get
    End Property
    ReadOnly Property BlockedId As Integer
        Get
            Return lkBlockedId
        End Get
    End Property
    ReadOnly Property BlockedReason As String
        Get
            Return lkBlockedReason
        End Get
    End Property
    ReadOnly Property BlockedBy As clsAppUser
        Get
            Return lkBlockedBy
        End Get
    End Property
    ReadOnly Property Validate As clsValidity
        Get
            Return lkValidate
        End Get
    End Property

    ''' <summary>
    ''' Returns SetBlock exactly as passed, whether or not the update succeeded. Returns False
    ''' without touching the database when no visit day id is known, for example after loading a
    ''' non-existent block id.
    ''' </summary>
    Public Function SetVisitDayBlocked(Reason As String, Optional SetBlock As Boolean = True) As Boolean

        If lkVisitDayId = 0 Then
            Return False
        End If

        Dim myRec As Recordset = VISitorApp.MyDtb.GetRecForWrite("SELECT visit_tblBlockedVisit.idBlockedViRe, visit_tblBlockedVisit.VisitReal, visit_tblBlockedVisit.DayVisit, visit_tblBlockedVisit.Blocked, visit_tblBlockedVisit.BlockedBy, visit_tblBlockedVisit.BlockedForReason, visit_tblBlockedVisit.Added, visit_tblBlockedVisit.Validate FROM visit_tblBlockedVisit WHERE (((visit_tblBlockedVisit.VisitReal)=" & lkVisitDayId & "));")

        With myRec
            ' Inserts a row when the day has none. Otherwise the first matching row is
            ' overwritten.
            If .RecordCount = 0 Then
                .AddNew()
            End If
            .Fields("VisitReal").Value = lkVisitDayId
            ' The date is taken from a freshly loaded clsVisitDay for the same id.
            .Fields("DayVisit").Value = New clsVisitDay(lkVisitDayId).VisitDayDate
            .Fields("Blocked").Value = SetBlock
            .Fields("BlockedBy").Value = VISitorApp.CurrentAppUser.UserId
            .Fields("BlockedForReason").Value = Reason
            .Fields("Added").Value = Now
            .Fields("Validate").Value = New clsValidity(True, True, #12/31/9999#).ValidityId
            ' Errors from Update are caught through Err instead of being thrown.
            On Error Resume Next
            .Update()
            If Err.Number = 0 Then
                ' On success the id is read back from the saved row.
                lkBlockedId = Convert.ToInt32(.Fields("idBlockedViRe").Value)
            Else
                ' On failure the pending changes are dropped and lkBlockedId keeps its old value.
                .CancelUpdate()
            End If

            .Close()
        End With

        ' When inserting a new row failed, lkBlockedId is still 0, so the reload finds nothing and
        ' resets the fields.
        Call LoadData(lkBlockedId)
        Return SetBlock
    End Function
End Class
