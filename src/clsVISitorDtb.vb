' Wraps one ADODB connection to a Jet database file and opens recordsets from SQL text. The file
' name starts from the default in clsDtbSrc and follows its NameOfDTBHasChanged event, and
' ReConnect reopens whatever name is current. GetRec opens every query with either a static
' read-only cursor or a keyset optimistic cursor. The class also supplies Access date literals and
' LIKE wildcard characters for building SQL text.
Imports System.Windows.Forms, ADODB
Public Class clsVISitorDtb


    Private Enum eDatabaseType
        dtbUnknow
        dtbAccess
        dtbSQLServer
    End Enum
    Private WithEvents lkDtbSrc As New clsDtbSrc
    Private dtb As Connection
    Private Const cDtbFileName = "visitordtb.mdb"
    Private Const cPth2Fnd As String = "VISitorDtb"


    Private lkCurrentDtbName As String
    Private lkDtbOpenPass As String = ""
    Private lkDtbUser As String = "Admin"
    Private lkDtbType As eDatabaseType = eDatabaseType.dtbAccess
    ''' <summary>
    ''' This handler only records the new name; the open connection keeps using the old file until
    ''' Connect or ReConnect runs.
    ''' </summary>
    Private Sub lkDtbSrc_NameOfDTBHasChanged(ByVal newName As String) Handles lkDtbSrc.NameOfDTBHasChanged
        lkCurrentDtbName = newName
    End Sub
    ''' <summary>
    ''' Only this constructor fills the wildcard fields read by zzAllChars and zzOneChar; the other
    ''' constructor leaves them Nothing.
    ''' </summary>
    Public Sub New()
        lkDtbType = eDatabaseType.dtbAccess
        Select Case lkDtbType
            Case eDatabaseType.dtbAccess
                lkZnakHvezdicka = "%"
                lkZnakOtaznik = "_"
                lkZnakKrizek = "#"
            Case eDatabaseType.dtbSQLServer
                lkZnakHvezdicka = "%"
                lkZnakOtaznik = "_"
                lkZnakKrizek = ""
        End Select
        lkCurrentDtbName = lkDtbSrc.DefaultDatabaseName
        Call Connect()
    End Sub

    Public Sub New(ByVal srcdtb As String, Optional ByVal dtbPassWord As String = "", Optional ByVal dtbUsr As String = "Admin")
        Call Connect(srcdtb, dtbPassWord, dtbUsr)
    End Sub

    Sub Connect()
        Connect(lkCurrentDtbName)
    End Sub
    'Připojí do databáze
    Public Sub ReConnect()
        Connect(lkCurrentDtbName)
    End Sub
    Public Sub Connect(ByVal srcdtb As String, Optional ByVal dtbPassWord As String = "", Optional ByVal dtbUsr As String = "Admin")
        lkCurrentDtbName = srcdtb
        lkDtbOpenPass = dtbPassWord
        lkDtbUser = dtbUsr
        ' State is a bit mask, so the open bit is tested before the previous connection is closed
        ' and replaced.
        If Not dtb Is Nothing AndAlso (dtb.State And ObjectStateEnum.adStateOpen) <> 0 Then dtb.Close()
        dtb = New ADODB.Connection
        With dtb
            .ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & srcdtb _
            & ";User Id=" & lkDtbUser _
            & ";Password=" & lkDtbOpenPass & ";"
            .Mode = ConnectModeEnum.adModeReadWrite
            .Open()
        End With
    End Sub

    ReadOnly Property DatabaseName() As String
        Get
            Return lkCurrentDtbName
        End Get
    End Property

    Sub Quit()
        dtb.Close()
    End Sub

    'Funkce vrací ADODB Recordset
    Public Function GetRec(ByVal sql As String, ByVal ForWrite As Boolean) As Recordset
        ' A Static local in an instance method keeps its value per object across calls; it counts
        ' every open attempt and is shown in the main form's status label.
        Static iczpusteni As Integer = 0
        Dim result As New Recordset
        ' A missing connection, or one not opened read-write, is reopened on the current name
        ' before the query runs.
        If dtb Is Nothing Then ReConnect()
        If dtb.Mode <> ConnectModeEnum.adModeReadWrite Then ReConnect()

        On Error Resume Next
        If ForWrite Then
            ' Write recordsets use a keyset cursor with optimistic locking so callers can AddNew
            ' and Update; reads use a static read-only cursor, which gives callers a usable
            ' RecordCount.
            result.Open(sql, dtb, CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockOptimistic)
        Else
            result.Open(sql, dtb, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockReadOnly)
        End If
        iczpusteni = iczpusteni + 1
        If Not VISitorApp Is Nothing Then VISitorApp.GetMainForm.tsslblDtb.Text = iczpusteni
        ' On any trapped error the SQL goes to the console and the user may copy it to the
        ' clipboard. End then stops the whole application, so GetRec returns only after a
        ' successful open.
        If Err.Number Then
            Console.WriteLine("Řetětec SQL (" & sql.Length & " znaků): " & sql)
            MsgBox("Chyba při otevření SQL. Popis chyby č.:" & Err.Number & vbCrLf & Err.Description, MsgBoxStyle.Critical, "Chyba")
            If sql.Length > 0 AndAlso MsgBox("Zkopírovat sql do schránky?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Dotaz") = MsgBoxResult.Yes Then
                Clipboard.SetText(sql)
            End If
            End
        End If
        Return result
    End Function

    'Funkce vrací ADODB Recordset pro čtení
    Public Function GetRecForRead(ByVal sql As String) As Recordset
        Return GetRec(sql, False)
    End Function

    'Funkce vrací ADODB Recordset pro zápis i čtení
    Public Function GetRecForWrite(ByVal sql As String) As Recordset
        Return GetRec(sql, True)
    End Function

    ReadOnly Property DtbFileName() As String
        Get
            Return cDtbFileName
        End Get
    End Property

    ReadOnly Property DtbState() As String
        Get
            Return dtb.State.ToString
        End Get
    End Property

    Public Function GetSQlDateFormat(ByVal xDay As Date) As String
        If lkDtbType = eDatabaseType.dtbAccess Then
            ' Access literals are month/day/year without leading zeros between # signs, so the 5th
            ' day of month 3 becomes #3/5/ followed by the year and a closing #.
            Return "#" & xDay.Month.ToString & "/" & xDay.Day.ToString & "/" & xDay.Year.ToString & "#"
        Else
            Return "#" & Format(xDay, "m/d/yyyy") & "#"
        End If
    End Function
    Public Function GetSQlDateFormat() As String
        Return GetSQlDateFormat(Now)
    End Function

    Private lkZnakHvezdicka As String
    ReadOnly Property zzAllChars() As String
        Get
            Return lkZnakHvezdicka
        End Get
    End Property
    Private lkZnakOtaznik As String
    ReadOnly Property zzOneChar() As String
        Get
            Return lkZnakOtaznik
        End Get
    End Property
    Private lkZnakKrizek As String
    Public ReadOnly Property DtbSrc As clsDtbSrc
        Get
            Return Me.lkDtbSrc
        End Get
    End Property
End Class
