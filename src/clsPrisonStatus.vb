''' <summary>
''' Read-only view of one prison status row from prison_iPrisonStatus. The constructor loads the
''' name, the short text and three flags, and the properties return them unchanged. Nothing in the
''' class writes back to the database.
''' </summary>
Public Class clsPrisonStatus
    '#########################################################
    '#########################################################
    '##                                                     ##
    '##  Class for sectionates items                        ##
    '##                                                     ##
    '##  created : 31.12.2008                               ##
    '##                                                     ##
    '#########################################################
    '#########################################################
    '##
    '## Public properties
    '##

    '## Private properties 
    '##

#Region " vlastni data tridy "
    Private lkPSid As Integer
    Private lkPSname As String
    Private lkPSsname As String
    Private lkPSIs4Vazba As Boolean
    Private lkPSIs4Trest As Boolean
    Private lkPSActivePrisonStatus As Boolean
#End Region


    '##
    '## Public events
    '##
    '## Private events
    '##


    '##
    '## Public methods
    '##

    '## Private methods
    '##
    Public Sub New(id As Integer)
        '-----------------------------------------------------
        '-----------------------------------------------------
        '-- Create new classed instance and load defined data
        '-----------------------------------------------------
        '-----------------------------------------------------
        LoadData(id)
    End Sub
    ''' <summary>
    ''' If no row has the given id, every field keeps its default: PrisonStatusId returns 0, both
    ''' names are Nothing and all flags are False.
    ''' </summary>
    Private Sub LoadData(id As Integer)
        '-----------------------------------------------------
        '-----------------------------------------------------
        '-- Load defined data from database to class parametr
        '-----------------------------------------------------
        '-----------------------------------------------------
        Dim rc As ADODB.Recordset

        rc = VISitorApp.MyDtb.GetRecForRead("SELECT prison_iPrisonStatus.idPrisonStatus, prison_iPrisonStatus.PrisonStatus, prison_iPrisonStatus.PrStDecription, prison_iPrisonStatus.PSText, prison_iPrisonStatus.IsActiveStatus, prison_iPrisonStatus.IsForVazba, prison_iPrisonStatus.IsForTrest, prison_iPrisonStatus.ActiveItem FROM prison_iPrisonStatus WHERE (((prison_iPrisonStatus.idPrisonStatus)=" & id & "));")
        With rc
            If (.RecordCount > 0) Then
                lkPSid = id
                ' Name and short text are appended to an empty string, so a database Null still
                ' yields a string. The three flags are assigned directly, so a Null in one of them
                ' fails the conversion to Boolean.
                lkPSname = .Fields("PrisonStatus").Value & ""
                lkPSsname = .Fields("PSText").Value & ""
                lkPSIs4Vazba = .Fields("IsForVazba").Value
                lkPSIs4Trest = .Fields("IsForTrest").Value
                ' IsActivePrisonStatus is taken from the IsActiveStatus column, not from the
                ' ActiveItem column that the query also selects.
                lkPSActivePrisonStatus = .Fields("IsActiveStatus").Value
            End If
        End With
        rc.Close()

    End Sub

    '##
    '## Destructor
    '##

    '##
    '## Property procedures
    '##
    ReadOnly Property PrisonStatusId As Integer
        Get
            Return lkPSid
        End Get
    End Property
    ReadOnly Property PrisonStatusName As String
        Get
            Return lkPSname
        End Get
    End Property
    ReadOnly Property PrisonStatusShortName As String
        Get
            Return lkPSsname
        End Get
    End Property
    ReadOnly Property IsForVazba As Boolean
        Get
            Return lkPSIs4Vazba
        End Get
    End Property
    ReadOnly Property IsForTrest As Boolean
        Get
            Return lkPSIs4Trest
        End Get
    End Property
    ReadOnly Property IsActivePrisonStatus As Boolean
        Get
            Return lkPSActivePrisonStatus
        End Get
    End Property
End Class
