' A stand-in for ADO (the COM library ADODB) and the Jet OLE DB provider. It does the real work
' on SQLite through Mono.Data.Sqlite, and holds only the members that VISitor calls.
'
' Storage conventions in the SQLite file: AutoNumber ids are INTEGER PRIMARY KEY AUTOINCREMENT;
' Yes/No columns are declared BOOLEAN and hold 0/1; dates are declared DATETIME and hold TEXT
' 'yyyy-MM-dd HH:mm:ss'; INTEGER, DOUBLE, TEXT and BLOB as usual. Values are converted by the
' declared column type when read (BOOLEAN -> Boolean, DATETIME -> Date, INTEGER -> Int32 or
' Int64, DOUBLE -> Double, TEXT -> String, BLOB -> Byte()).
Imports System.Data
Imports System.Globalization
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace ADODB
    Public Enum ConnectModeEnum
        adModeUnknown = 0
        adModeRead = 1
        adModeWrite = 2
        adModeReadWrite = 3
    End Enum
    Public Enum CursorTypeEnum
        adOpenForwardOnly = 0
        adOpenKeyset = 1
        adOpenDynamic = 2
        adOpenStatic = 3
    End Enum
    Public Enum LockTypeEnum
        adLockReadOnly = 1
        adLockPessimistic = 2
        adLockOptimistic = 3
    End Enum
    Public Enum AffectEnum
        adAffectCurrent = 1
    End Enum
    Public Enum ObjectStateEnum
        adStateClosed = 0
        adStateOpen = 1
    End Enum

    Public Class Connection
        Public Property ConnectionString As String
        Public Property Mode As ConnectModeEnum
        Friend Db As SqliteConnection

        Public ReadOnly Property State As ObjectStateEnum
            Get
                If Db IsNot Nothing AndAlso Db.State = ConnectionState.Open Then Return ObjectStateEnum.adStateOpen
                Return ObjectStateEnum.adStateClosed
            End Get
        End Property

        ' The Data Source of the Jet connection string is the SQLite file. It must exist.
        Public Sub Open()
            Dim path As String = Nothing
            For Each part As String In ConnectionString.Split(";"c)
                Dim kv() As String = part.Split(New Char() {"="c}, 2)
                If kv.Length = 2 AndAlso kv(0).Trim().Equals("Data Source", StringComparison.OrdinalIgnoreCase) Then path = kv(1).Trim()
            Next
            If path Is Nothing OrElse Not IO.File.Exists(path) Then Throw New IO.FileNotFoundException("Database file not found: " & path)
            Db = New SqliteConnection("Data Source=" & path)
            Db.Open()
        End Sub

        Public Sub Close()
            If Db IsNot Nothing Then Db.Close()
            Db = Nothing
        End Sub
    End Class

    Public Class Field
        Private ReadOnly rs As Recordset
        Private ReadOnly name As String

        Friend Sub New(ByVal rs As Recordset, ByVal name As String)
            Me.rs = rs
            Me.name = name
        End Sub

        Public Property Value As Object
            Get
                Return rs.GetValue(name)
            End Get
            Set(ByVal value As Object)
                rs.SetValue(name, value)
            End Set
        End Property
    End Class

    Public Class Fields
        Private ReadOnly rs As Recordset

        Friend Sub New(ByVal rs As Recordset)
            Me.rs = rs
        End Sub

        Default Public ReadOnly Property Item(ByVal index As Object) As Field
            Get
                Return New Field(rs, CStr(index))
            End Get
        End Property
    End Class

    Public Class Recordset
        Private Const HiddenRowId As String = "adodb_hidden_rowid"

        ' One row in memory: its values by column name, the names set since the last Update,
        ' the SQLite rowid (write recordsets only) and whether it was made by AddNew.
        Private Class Row
            Public Values As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
            Public Changed As New List(Of String)
            Public RowId As Object
            Public IsNew As Boolean
        End Class

        Private conn As Connection
        Private table As String
        Private canWrite As Boolean
        Private columns As New List(Of String)
        Private rows As List(Of Row)
        Private pos As Integer

        Public Sub Open(ByVal source As String, ByVal activeConnection As Connection, ByVal cursorType As CursorTypeEnum, ByVal lockType As LockTypeEnum)
            conn = activeConnection
            canWrite = lockType <> LockTypeEnum.adLockReadOnly
            Dim sql As String = TranslateSql(source)
            ' The table to write is the first one after FROM; write recordsets also read its rowid.
            Dim m As Match = Regex.Match(sql, "\bFROM\s+\(*\s*(\[[^\]]+\]|\w+)", RegexOptions.IgnoreCase)
            If m.Success Then
                table = m.Groups(1).Value
                If canWrite Then sql = sql.Substring(0, m.Index) & ", " & table & ".rowid AS " & HiddenRowId & " " & sql.Substring(m.Index)
            End If
            columns.Clear()
            rows = New List(Of Row)
            pos = 0
            Using cmd As New SqliteCommand(sql, conn.Db)
                Using rd As SqliteDataReader = cmd.ExecuteReader()
                    For i As Integer = 0 To rd.FieldCount - 1
                        If rd.GetName(i) <> HiddenRowId Then columns.Add(ColumnName(rd, i))
                    Next
                    While rd.Read()
                        rows.Add(ReadRow(rd))
                    End While
                End Using
            End Using
        End Sub

        Public ReadOnly Property RecordCount As Integer
            Get
                Return rows.Count
            End Get
        End Property

        Public ReadOnly Property Fields As Fields
            Get
                Return New Fields(Me)
            End Get
        End Property

        Default Public Property Item(ByVal name As String) As Object
            Get
                Return GetValue(name)
            End Get
            Set(ByVal value As Object)
                SetValue(name, value)
            End Set
        End Property

        Public Sub MoveNext()
            If pos >= rows.Count Then Throw New InvalidOperationException("MoveNext: already at the end of the recordset.")
            pos += 1
        End Sub

        ' Appends a row with every column of the table (and of the SELECT) set to DBNull.
        Public Sub AddNew()
            CheckWrite()
            Dim r As New Row With {.IsNew = True}
            Using cmd As New SqliteCommand("PRAGMA table_info(" & table & ");", conn.Db)
                Using rd As SqliteDataReader = cmd.ExecuteReader()
                    While rd.Read()
                        r.Values(rd.GetString(1)) = DBNull.Value
                    End While
                End Using
            End Using
            For Each c As String In columns
                If Not r.Values.ContainsKey(c) Then r.Values(c) = DBNull.Value
            Next
            rows.Add(r)
            pos = rows.Count - 1
        End Sub

        ' Writes the current row: INSERT of the set columns for a new row, UPDATE of the changed
        ' columns by rowid for an existing one. Then reads the row back (this gives the AutoNumber).
        Public Sub Update()
            CheckWrite()
            Dim r As Row = CurrentRow()
            Using cmd As New SqliteCommand("", conn.Db)
                Dim names As New List(Of String)
                For i As Integer = 0 To r.Changed.Count - 1
                    names.Add("[" & r.Changed(i) & "]")
                    cmd.Parameters.Add(New SqliteParameter("@p" & i, ToDb(r.Values(r.Changed(i)))))
                Next
                If r.IsNew Then
                    If names.Count = 0 Then
                        cmd.CommandText = "INSERT INTO " & table & " DEFAULT VALUES;"
                    Else
                        Dim ps As New List(Of String)
                        For i As Integer = 0 To names.Count - 1
                            ps.Add("@p" & i)
                        Next
                        cmd.CommandText = "INSERT INTO " & table & " (" & String.Join(", ", names) & ") VALUES (" & String.Join(", ", ps) & ");"
                    End If
                    cmd.ExecuteNonQuery()
                    cmd.CommandText = "SELECT last_insert_rowid();"
                    cmd.Parameters.Clear()
                    r.RowId = cmd.ExecuteScalar()
                ElseIf names.Count > 0 Then
                    For i As Integer = 0 To names.Count - 1
                        names(i) = names(i) & " = @p" & i
                    Next
                    cmd.CommandText = "UPDATE " & table & " SET " & String.Join(", ", names) & " WHERE rowid = @rowid;"
                    cmd.Parameters.Add(New SqliteParameter("@rowid", r.RowId))
                    cmd.ExecuteNonQuery()
                End If
            End Using
            r.IsNew = False
            ReadBack(r)
        End Sub

        ' Drops the changes not yet written: a row made by AddNew goes away, an edited row is read
        ' back from the table.
        Public Sub CancelUpdate()
            Dim r As Row = CurrentRow()
            If r.IsNew Then
                rows.RemoveAt(pos)
                pos = rows.Count
            Else
                ReadBack(r)
            End If
        End Sub

        Private Sub ReadBack(ByVal r As Row)
            r.Changed.Clear()
            Using cmd As New SqliteCommand("SELECT " & table & ".*, " & table & ".rowid AS " & HiddenRowId & " FROM " & table & " WHERE " & table & ".rowid = @rowid;", conn.Db)
                cmd.Parameters.Add(New SqliteParameter("@rowid", r.RowId))
                Using rd As SqliteDataReader = cmd.ExecuteReader()
                    If rd.Read() Then
                        For Each kv As KeyValuePair(Of String, Object) In ReadRow(rd).Values
                            r.Values(kv.Key) = kv.Value
                        Next
                    End If
                End Using
            End Using
        End Sub

        ' Deletes the current row from the table. The position stays; MoveNext goes on to the next row.
        Public Sub Delete(Optional ByVal affectRecords As AffectEnum = AffectEnum.adAffectCurrent)
            CheckWrite()
            Dim r As Row = CurrentRow()
            If r.IsNew Then Return
            Using cmd As New SqliteCommand("DELETE FROM " & table & " WHERE rowid = @rowid;", conn.Db)
                cmd.Parameters.Add(New SqliteParameter("@rowid", r.RowId))
                cmd.ExecuteNonQuery()
            End Using
        End Sub

        Public Sub Close()
            rows = Nothing
            conn = Nothing
        End Sub

        Friend Function GetValue(ByVal name As String) As Object
            Dim r As Row = CurrentRow()
            If Not r.Values.ContainsKey(name) Then Throw New IndexOutOfRangeException("No field named " & name & ".")
            Return r.Values(name)
        End Function

        Friend Sub SetValue(ByVal name As String, ByVal value As Object)
            Dim r As Row = CurrentRow()
            If Not r.Values.ContainsKey(name) Then Throw New IndexOutOfRangeException("No field named " & name & ".")
            r.Values(name) = value
            If Not r.Changed.Exists(Function(c) c.Equals(name, StringComparison.OrdinalIgnoreCase)) Then r.Changed.Add(name)
        End Sub

        Private Function CurrentRow() As Row
            If rows Is Nothing OrElse pos >= rows.Count Then Throw New InvalidOperationException("There is no current record.")
            Return rows(pos)
        End Function

        Private Sub CheckWrite()
            If Not canWrite OrElse table Is Nothing Then Throw New InvalidOperationException("The recordset is read-only.")
        End Sub

        Private Function ReadRow(ByVal rd As SqliteDataReader) As Row
            Dim r As New Row
            For i As Integer = 0 To rd.FieldCount - 1
                Dim v As Object = ReadValue(rd, i)
                If rd.GetName(i) = HiddenRowId Then
                    r.RowId = v
                ElseIf Not r.Values.ContainsKey(ColumnName(rd, i)) Then
                    r.Values(ColumnName(rd, i)) = v
                End If
            Next
            Return r
        End Function

        ' SQLite runs a parenthesised join as a subquery and renames a column that occurs twice
        ' inside it to "Name:1"; the field is still called "Name".
        Private Shared Function ColumnName(ByVal rd As SqliteDataReader, ByVal i As Integer) As String
            Return Regex.Replace(rd.GetName(i), ":\d+$", "")
        End Function

        ' Converts a column value by its declared type; a column without one gives the raw value.
        Private Shared Function ReadValue(ByVal rd As SqliteDataReader, ByVal i As Integer) As Object
            If rd.IsDBNull(i) Then Return DBNull.Value
            Dim raw As Object
            Try
                raw = rd.GetValue(i)
            Catch ex As Exception
                raw = rd.GetString(i)
            End Try
            Dim t As String = rd.GetDataTypeName(i).ToUpperInvariant()
            If t.Contains("BOOL") OrElse t.Contains("BIT") Then Return CBool(raw)
            If t.Contains("DATE") OrElse t.Contains("TIME") Then
                If TypeOf raw Is String Then Return DateTime.Parse(CStr(raw), CultureInfo.InvariantCulture)
                Return raw
            End If
            If t.Contains("INT") OrElse (t = "" AndAlso TypeOf raw Is Long) Then
                Dim n As Long = CLng(raw)
                If n >= Integer.MinValue AndAlso n <= Integer.MaxValue Then Return CInt(n)
                Return n
            End If
            If t.Contains("DOUB") OrElse t.Contains("REAL") OrElse t.Contains("FLOA") Then Return CDbl(raw)
            If t.Contains("TEXT") OrElse t.Contains("CHAR") Then Return CStr(raw)
            Return raw
        End Function

        ' Value to write: Boolean as 1/0, Date as 'yyyy-MM-dd HH:mm:ss' text, others as they are.
        Private Shared Function ToDb(ByVal v As Object) As Object
            If v Is Nothing Then Return DBNull.Value
            If TypeOf v Is Boolean Then Return If(CBool(v), 1, 0)
            If TypeOf v Is DateTime Then Return CDate(v).ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture)
            Return v
        End Function

        ' Jet SQL to SQLite: #M/D/YYYY# dates, =True/=False and SELECT TOP n. Text inside '...'
        ' literals is left alone.
        Private Shared Function TranslateSql(ByVal sql As String) As String
            Dim parts() As String = Regex.Split(sql, "('(?:[^']|'')*')")
            For i As Integer = 0 To parts.Length - 1 Step 2
                parts(i) = Regex.Replace(parts(i), "#(\d{1,2})/(\d{1,2})/(\d{4})#",
                    Function(d) String.Format("'{0}-{1:00}-{2:00} 00:00:00'", d.Groups(3).Value, CInt(d.Groups(1).Value), CInt(d.Groups(2).Value)))
                parts(i) = Regex.Replace(parts(i), "=\s*True\b", "=1", RegexOptions.IgnoreCase)
                parts(i) = Regex.Replace(parts(i), "=\s*False\b", "=0", RegexOptions.IgnoreCase)
            Next
            sql = String.Join("", parts)
            Dim m As Match = Regex.Match(sql, "^\s*SELECT\s+TOP\s+(\d+)\s+", RegexOptions.IgnoreCase)
            If m.Success Then
                sql = "SELECT " & sql.Substring(m.Length).TrimEnd().TrimEnd(";"c) & " LIMIT " & m.Groups(1).Value & ";"
            End If
            Return sql
        End Function
    End Class
End Namespace
