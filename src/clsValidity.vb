''' <summary>
''' Pokud objekt nese platnost položky, pak implementuje procesy platnosti.
''' </summary>
''' <remarks></remarks>
Public Class clsValidity
#Region "Class fields"
    ''' <summary>
    ''' A value of 0 means no row is stored in tblValidity yet.
    ''' </summary>
    Private lkValidityId As Integer = 0
    ''' <summary>
    ''' Unset dates default to 31 Dec 9999.
    ''' </summary>
    Private lkValidityFrom As Date = #12/31/9999#
    Private lkValidityTill As Date = #12/31/9999#
    Private lkValidityForEver As Boolean = False
    Private lkMainValidity As Boolean = False
#End Region ' Class fields
#Region "Class base sub and functions"
    ''' <summary>
    ''' Every constructor except the one taking an id writes a new tblValidity row at once.
    ''' </summary>
    Public Sub New()
        lkMainValidity = True
        lkValidityForEver = True
        lkValidityFrom = Now
        lkValidityTill = #12/31/9999#
        SaveData()
    End Sub
    Public Sub New(ByVal id As Integer)
        LoadData(id)
    End Sub
    Public Sub New(ByVal MainValidity As Boolean, Optional ByVal ForEverValidity As Boolean = False, Optional ByVal ValidityTill As Date = #12/31/9999#)
        lkMainValidity = MainValidity
        lkValidityForEver = ForEverValidity
        lkValidityFrom = Now
        lkValidityTill = ValidityTill
        SaveData()
    End Sub
    Public Sub New(ByVal MainValidity As Boolean, ByVal ValidityFrom As Date, Optional ByVal ValidityTill As Date = #12/31/9999#, Optional ByVal ForEverValidity As Boolean = False)
        lkMainValidity = MainValidity
        lkValidityForEver = ForEverValidity
        lkValidityFrom = ValidityFrom
        lkValidityTill = ValidityTill

        SaveData()
    End Sub
#End Region ' Class base sub and functions
#Region "Class private sub and functions"
    Private Sub LoadData(ByVal id As Integer)
        lkValidityId = 0
        lkMainValidity = False
        lkValidityForEver = False
        lkValidityFrom = #12/31/9999#
        lkValidityTill = #12/31/9999#

        ' If no row matches, all fields keep the reset values above and the id stays 0.
        With VISitorApp.MyDtb.GetRecForRead("SELECT tblValidity.* FROM tblValidity WHERE (((tblValidity.idValidity)=" & id & "));")
            If .RecordCount > 0 Then
                lkValidityId = id
                With .Fields
                    If Not IsDBNull(.Item("MainValidity").Value) Then lkMainValidity = .Item("MainValidity").Value
                    If Not IsDBNull(.Item("ForEver").Value) Then lkValidityForEver = .Item("ForEver").Value
                    If Not IsDBNull(.Item("ValidityFrom").Value) Then lkValidityFrom = .Item("ValidityFrom").Value
                    If Not IsDBNull(.Item("ValidityTill").Value) Then lkValidityTill = .Item("ValidityTill").Value
                End With
                ' A row with id 0 is always treated as main and forever, whatever it stores.
                If id = 0 Then
                    lkMainValidity = True
                    lkValidityForEver = True
                    lkValidityFrom = #12/31/9999#
                    lkValidityTill = #12/31/9999#
                End If
            End If
            .Close()
        End With
    End Sub
    Private Sub SaveData()
        With VISitorApp.MyDtb.GetRecForWrite("SELECT tblValidity.idValidity, tblValidity.ValidityFrom, tblValidity.ValidityTill, tblValidity.ForEver, tblValidity.MainValidity, tblValidity.Added FROM tblValidity WHERE (((tblValidity.idValidity)=" & lkValidityId & "));")
            ' An id of 0 or an id with no row leads to an insert; otherwise the existing row is
            ' overwritten in place.
            If .RecordCount = 0 OrElse lkValidityId = 0 Then
                lkValidityId = 0
                .AddNew()
            End If

            .Fields("MainValidity").Value = lkMainValidity
            .Fields("ForEver").Value = lkValidityForEver
            .Fields("ValidityFrom").Value = lkValidityFrom
            .Fields("ValidityTill").Value = lkValidityTill
            On Error Resume Next
            .Update()

            ' On a failed Update, the previous id is kept, which is 0 for a record that was never
            ' saved.
            If Err.Number = 0 Then
                lkValidityId = .Fields("idValidity").Value
            End If
            .Close()

        End With
    End Sub
#End Region ' Class private sub and functions
#Region "Class public sub and functions"
    Public ReadOnly Property IsValidNow() As Boolean
        Get
            Return IsValidOn(Now)
        End Get
    End Property
    ''' <summary>
    ''' Default property, so v(someDate) works. A non-main validity is never valid and a forever one
    ''' always is; otherwise both ends are inclusive. Example: from 08:00 till 16:00 is valid at
    ''' 16:00 and not at 16:00:01.
    ''' </summary>
    Default Public ReadOnly Property IsValidOn(ByVal RefTime As Date) As Boolean
        Get
            ' Item is used as main validity, if this validity is main.
            If Not lkMainValidity Then Return False
            ' If item is expired at specified reftime, item is not in the valid state.
            If Not lkValidityForEver Then
                If (lkValidityFrom > RefTime) OrElse (RefTime > lkValidityTill) Then Return False
            End If
            Return True
        End Get
    End Property
    ''' <summary>
    ''' Set the this validity as the main validity and save data
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub SetMainValidity(Optional ByVal SetValidity As Boolean = True)
        lkMainValidity = SetValidity
        SaveData()
    End Sub
    ''' <summary>
    ''' Sets the validity is expired immediatelly.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub StopValidNow()
        ' The first save makes sure a row and id exist before the end date is changed; the second
        ' stores the change.
        SaveData()
        lkValidityTill = Now
        lkMainValidity = False
        SaveData()
    End Sub
    ''' <summary>
    ''' Sets the validity as the For Ever validity and save data
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub SetForEverValidity(Optional ByVal SetValidity As Boolean = True)
        lkValidityForEver = SetValidity
        ' Setting forever also makes the validity main; clearing forever leaves the main flag as
        ' it was.
        If SetValidity Then lkMainValidity = True
        SaveData()
    End Sub
    ''' <summary>
    ''' Read write property end date of the validity.
    ''' </summary>
    ''' <value>Date, till the validity is valid.</value>
    ''' <remarks>When the valid validity to date is set on, then
    ''' the data are saved.</remarks>
    Public Property TillDateValidity() As System.DateTime
        Get
            Return lkValidityTill
        End Get
        Set(ByVal value As System.DateTime)
            ' The value is saved at once, and an end before the start is accepted; IsValidOn then
            ' returns False unless the validity is forever.
            lkValidityTill = value
            SaveData()
        End Set
    End Property
    ''' <summary>
    ''' Read write property start date of the validity.
    ''' </summary>
    ''' <value>Date from which is the validity valid.</value>
    ''' <remarks>When the FromDate of the validity is set on, then
    ''' the data are saved.</remarks>
    Public Property FromDateValidity() As System.DateTime
        Get
            Return lkValidityFrom
        End Get
        Set(ByVal value As System.DateTime)
            lkValidityFrom = value
            SaveData()
        End Set
    End Property
    Public ReadOnly Property ValidityId() As Integer
        Get
            Return lkValidityId
        End Get
    End Property
    Public ReadOnly Property MainValidity() As Boolean
        Get
            Return lkMainValidity
        End Get
    End Property
    Public ReadOnly Property ForEverValidity() As Boolean
        Get
            Return lkValidityForEver
        End Get
    End Property
#End Region ' Class public sub and functions
End Class
