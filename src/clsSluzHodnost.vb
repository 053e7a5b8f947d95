' Loads one service rank row by id and exposes its id, name and level as read-only values. When no
' row matches, the id and level stay 0 and the name stays Nothing.
Imports VISitor.mdlApp

Public Class clsSluzHodnost
    Private lkSluzHodnId As Integer
    Private lkSluzHodnName As String
    Private lkSluzHodnLevel As Integer

    Public Sub New(ByVal id As Integer)
        LoadData(id)
    End Sub


    Private Sub LoadData(ByVal id As Integer)
        With VISitorApp.MyDtb.GetRecForRead("SELECT emp_iSluzHodn.idSluzHodn, emp_iSluzHodn.SluzHodn, " & _
            "emp_iSluzHodn.Level " & _
            "FROM emp_iSluzHodn " & _
            "WHERE (((emp_iSluzHodn.idSluzHodn)=" & id & "));")
            If .RecordCount > 0 Then
                'id hodnost
                lkSluzHodnId = id

                'Nazev sluzebni hodnosti
                On Error Resume Next

                ' Errors are skipped from the On Error statement onward, so a failing Level
                ' conversion leaves the level at 0 instead of throwing. Appending an empty string
                ' gives an empty name when the stored name is NULL.
                lkSluzHodnName = .Fields("SluzHodn").Value & ""

                'Uroven hodnesti 1 az n
                lkSluzHodnLevel = CInt(.Fields("Level").Value)

            End If
            .Close()
        End With

    End Sub

    Public ReadOnly Property SluzHodnostId() As Integer
        Get
            Return lkSluzHodnId
        End Get
    End Property


    Public ReadOnly Property SluzHodnostName() As String
        Get
            Return lkSluzHodnName
        End Get
    End Property

    Public ReadOnly Property SluzHodnLevel() As Integer
        Get
            Return lkSluzHodnLevel
        End Get

    End Property

End Class
