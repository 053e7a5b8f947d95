''' <summary>
''' Read-only holder for one punishment type row from prison_iTrestTypes. The constructor loads the
''' row and the properties expose it, with the Nbr column kept as Poradi.
''' </summary>
Public Class clsPrisonTypeTrest
    '#########################################################
    '#########################################################
    '##                                                     ##
    '##  Class for sectionates items                        ##
    '##                                                     ##
    '##  created : 9.1.2008                                 ##
    '##                                                     ##
    '#########################################################
    '#########################################################
    '##
    '## Public properties
    '##

    '## Private properties 
    '##

#Region " vlastni data tridy "
    Private lkPTTid As Integer
    Private lkPopis As String
    Private lkSkupina As String
    Private lkPoradi As Integer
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
    Sub New(id As Integer)
        '-----------------------------------------------------
        '-----------------------------------------------------
        '-- Create new classed instance and load defined data
        '-----------------------------------------------------
        '-----------------------------------------------------
        LoadData(id)
    End Sub
    ''' <summary>
    ''' With no matching row, id and Poradi stay 0 and both strings stay Nothing. Popis and Skupina
    ''' are assigned without a Null guard, so a Null in either fails the conversion to String.
    ''' </summary>
    Private Sub LoadData(id As Integer)
        '-----------------------------------------------------
        '-----------------------------------------------------
        '-- Load defined data from database to class parametr
        '-----------------------------------------------------
        '-----------------------------------------------------

        Dim rc As ADODB.Recordset

        rc = VISitorApp.MyDtb.GetRecForRead("SELECT prison_iTrestTypes.Popis, prison_iTrestTypes.Skupina, prison_iTrestTypes.Nbr FROM prison_iTrestTypes WHERE (((prison_iTrestTypes.idTypTrest)=" & id & "));")
        With rc
            If .RecordCount > 0 Then
                ' The id is taken from the argument, and only once a row has been found.
                lkPTTid = id
                lkPopis = .Fields("Popis").Value
                lkSkupina = .Fields("Skupina").Value
                ' Nbr is stored as Poradi and returned unchanged by that property.
                lkPoradi = .Fields("Nbr").Value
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
    ReadOnly Property id As Integer
        Get
            Return lkPTTid
        End Get
    End Property
    ReadOnly Property Popis As String
        Get
            Return lkPopis
        End Get
    End Property
    ReadOnly Property Skupina As String
        Get
            Return lkSkupina
        End Get
    End Property
    ReadOnly Property Poradi As Integer
        Get
            Return lkPoradi
        End Get
    End Property
End Class
