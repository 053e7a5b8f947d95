''' <summary>
''' Loads the three flags VazbaA, VazbaB and VazbaC for one custody type from prison_IdVazbaTypes
''' into a three-element array and exposes them read-only. Vazba is True when any of the three is
''' set.
''' </summary>
Public Class clsPrisonTypeVazba
    '#########################################################
    '#########################################################
    '##                                                     ##
    '##  Class for sectionates items                        ##
    '##                                                     ##
    '##  created : 8.1.2008                                 ##
    '##                                                     ##
    '#########################################################
    '#########################################################
    '##
    '## Public properties
    '##

    '## Private properties 
    '##

#Region " vlastni data tridy "
    Private lkPTVid As Integer
    ''' <summary>
    ''' Upper bound 2 gives indexes 0 to 2, one for each of the letters A to C.
    ''' </summary>
    Private lkVazba(2) As Boolean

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
    Private Sub LoadData(id As Integer)
        '-----------------------------------------------------
        '-----------------------------------------------------
        '-- Load defined data from database to class parametr
        '-----------------------------------------------------
        '-----------------------------------------------------

        Dim rc As ADODB.Recordset

        rc = VISitorApp.MyDtb.GetRecForRead("SELECT prison_IdVazbaTypes.idTypVazby, prison_IdVazbaTypes.Vazba, prison_IdVazbaTypes.VazbaA, prison_IdVazbaTypes.VazbaB, prison_IdVazbaTypes.VazbaC FROM prison_IdVazbaTypes WHERE (((prison_IdVazbaTypes.idTypVazby)=" & id & "));")
        With rc
            If .RecordCount > 0 Then
                ' The id is assigned only when the row exists; otherwise it stays 0 and all flags
                ' stay False.
                lkPTVid = id
                ' Walks the letters by character code. For Pism = Asc("B") = 66, the index is 66 -
                ' 65 = 1 and the column read is VazbaB.
                For Pism As Byte = Asc("A") To Asc("C")
                    lkVazba(Pism - Asc("A")) = .Fields("Vazba" & Chr(Pism)).Value
                Next
            End If
        End With
        rc.Close()
    End Sub
    '##
    '## Destructor
    '##

    '## property procedures
    '##
    '##    
    ReadOnly Property id As Integer
        Get
            Return lkPTVid
        End Get
    End Property
    ReadOnly Property Vazba As Boolean
        Get
            ' Derived from the three flags rather than read from the Vazba column that the query
            ' also selects. For example, A False, B True and C False gives True.
            Return lkVazba(0) OrElse lkVazba(1) OrElse lkVazba(2)
        End Get
    End Property
    ReadOnly Property VazbaA As Boolean
        Get
            Return lkVazba(0)
        End Get
    End Property
    ReadOnly Property VazbaB As Boolean
        Get
            Return lkVazba(1)
        End Get
    End Property
    ReadOnly Property VazbaC As Boolean
        Get
            Return lkVazba(2)
        End Get
    End Property
End Class
