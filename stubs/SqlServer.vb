' SQL Server's stand-in on MariaDB.
'
' SQL Server can't be had here. MariaDB, started with sql_mode=MSSQL and lower_case_table_names=1,
' stands in for it, and every SQL text that clsdbConnect, clsServerConnect and clsLive run passes
' through this module first. It does on MariaDB what SQL Server does with the statements this
' program sends, and no more:
'   - [db].[dbo].[tbl] names, SELECT TOP n and GETDATE();
'   - a quoted date as VB writes a Date in the current culture (or dd-MMM-yyyy, or yyyyMMdd
'     HH:mm:ss) is read as that date, and a backslash inside quotes is an ordinary character;
'   - SELECT DB_NAME(database_id) ... FROM sys.databases lists the databases;
'   - statement batches separated by line breaks (SQLBulkQuery);
'   - CREATE TABLE / ALTER TABLE with bracketed SQL Server types (as the shipped databases hold them:
'     bit VARCHAR(5), float DOUBLE, money DECIMAL(19,4), varbinary BLOB), several columns in one
'     ADD, ALTER COLUMN, and UPDATE alias SET ... FROM joins (UpdateDB);
'   - RESTORE DATABASE ... FROM DISK, RESTORE FILELISTONLY, BACKUP DATABASE ... TO DISK;
'   - ALTER DATABASE ... MODIFY FILE (the database's file list follows), SET OFFLINE / SET ONLINE
'     (nothing to do) and MODIFY NAME; DROP DATABASE deletes the database's files too.
'
' A backup is a SQL script: the first lines are "-- LogicalData: NAME" and "-- LogicalLog: NAME_log",
' then plain statements (no CREATE DATABASE or USE), each ending with ";" at the end of a line.
' Quoted values are written as SQL Server reads them: quotes doubled, a backslash is a backslash.

Imports System.Globalization
Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions

Friend Module SqlServer

    ' A quoted literal ('' inside it is a quote), a database name ([x] or x).
    Private Const QuotedPattern As String = "'(?:[^']|'')*'"
    Private Const NamePattern As String = "(\[(?:[^\]]|\]\])+\]|[^\s\[\]]+)"
    ' A logical file name in MODIFY FILE: 'x', N'x' or x.
    Private Const FileNamePattern As String = "(N?'(?:[^']|'')*'|[^\s,\)]+)"

    ''' <summary>
    ''' The one place connection strings are made: the server named in Resources\ServerName.ini
    ''' (DataSource: "host", "host,port" or "host:port"), user root without password, and the
    ''' database, or none for the server level.
    ''' </summary>
    Friend Function ConnectionString(ByVal database As String) As String
        Dim host As String = If(DataSource, "").Trim()
        Dim b As New MySqlConnectionStringBuilder()
        b.Port = 3306
        Dim i As Integer = host.LastIndexOfAny(New Char() {","c, ":"c})
        If i > 0 Then
            b.Port = CUInt(host.Substring(i + 1).Trim())
            host = host.Substring(0, i).Trim()
        End If
        b.Server = host
        b.UserID = "root"
        b.Password = ""
        If database <> "" Then b.Database = database
        b.AllowUserVariables = True
        b.ConvertZeroDateTime = True
        b.CharacterSet = "utf8mb4"
        Return b.ConnectionString
    End Function

    ''' <summary>An open connection to the database ("" = the server level).</summary>
    Friend Function Connect(ByVal database As String) As MySqlConnection
        Dim c As New MySqlConnection(ConnectionString(database))
        c.Open()
        Return c
    End Function

    ''' <summary>
    ''' Runs one statement as SQL Server would and returns its row count. A statement that is not
    ''' INSERT, UPDATE or DELETE and runs without error counts as at least 1 (SqlClient gives -1 for
    ''' these; the program reads 0 as failure). values are bound as @p0, @p1, ...
    ''' </summary>
    Friend Function Exec(ByVal sql As String, ByVal conn As MySqlConnection, ByVal tr As MySqlTransaction, ByVal ParamArray values() As Object) As Integer
        If Carry(sql) IsNot Nothing Then Return 1
        Using cmd As MySqlCommand = Command(sql, conn, tr, values)
            Dim n As Integer = cmd.ExecuteNonQuery()
            If n <= 0 AndAlso Not Regex.IsMatch(sql, "^\s*(INSERT|UPDATE|DELETE)\b", RegexOptions.IgnoreCase) Then n = 1
            Return n
        End Using
    End Function

    ''' <summary>Runs one statement as SQL Server would and returns its rows (a writable DataTable).</summary>
    Friend Function Query(ByVal sql As String, ByVal conn As MySqlConnection, ByVal tr As MySqlTransaction, ByVal ParamArray values() As Object) As DataTable
        Dim own As DataTable = Carry(sql)
        If own IsNot Nothing Then Return own
        Using cmd As MySqlCommand = Command(sql, conn, tr, values), a As New MySqlDataAdapter(cmd)
            Dim dt As New DataTable()
            a.Fill(dt)
            Return dt
        End Using
    End Function

    Private Function Command(ByVal sql As String, ByVal conn As MySqlConnection, ByVal tr As MySqlTransaction, ByVal values() As Object) As MySqlCommand
        Dim cmd As New MySqlCommand(Translate(sql), conn, tr)
        For i As Integer = 0 To values.Length - 1
            cmd.Parameters.AddWithValue("@p" & i, values(i))
        Next
        Return cmd
    End Function

    ''' <summary>A failed statement is written to the console; the data classes return their failure value.</summary>
    Friend Sub Report(ByVal ex As Exception, ByVal sql As String)
        Console.Error.WriteLine("SQL error: " & ex.Message & " <- " & sql)
    End Sub

#Region "Statements"

    ''' <summary>
    ''' One statement rewritten for MariaDB. Outside quotes: [db].[dbo].[tbl] becomes [db].[tbl],
    ''' SELECT TOP n ... becomes SELECT ... LIMIT n, GETDATE() becomes NOW(), and CREATE TABLE,
    ''' ALTER TABLE and UPDATE ... FROM take MariaDB's forms. Inside quotes: a whole
    ''' date becomes 'yyyy-MM-dd HH:mm:ss' and a backslash stays a backslash.
    ''' </summary>
    Friend Function Translate(ByVal sql As String) As String
        If Regex.IsMatch(sql, "\bFROM\s+sys\.databases\b", RegexOptions.IgnoreCase) Then
            ' lower_case_table_names=1 keeps names in lower case; the program looks for its own
            ' names (YSGDEMO, YSGSETUP) in upper case, as SQL Server gives them back.
            Return "SELECT UPPER([SCHEMA_NAME]) AS [Database] FROM [information_schema].[SCHEMATA]"
        End If
        Dim limit As String = ""
        Dim m As Match = Regex.Match(sql, "^(\s*SELECT\s+(?:DISTINCT\s+)?)TOP\s*\(?\s*(\d+)\s*\)?\s+", RegexOptions.IgnoreCase)
        If m.Success Then
            limit = m.Groups(2).Value
            sql = m.Groups(1).Value & sql.Substring(m.Length)
        End If
        Dim table As Boolean = Regex.IsMatch(sql, "^\s*(CREATE|ALTER)\s+TABLE\b", RegexOptions.IgnoreCase)
        Dim parts() As String = Regex.Split(sql, "(" & QuotedPattern & ")")
        For i As Integer = 0 To parts.Length - 1
            If i Mod 2 = 1 Then
                parts(i) = Literal(parts(i))
            Else
                parts(i) = Regex.Replace(parts(i), "\.\s*(\[dbo\]|dbo)\s*\.", ".", RegexOptions.IgnoreCase)
                parts(i) = Regex.Replace(parts(i), "\bGETDATE\s*\(\s*\)", "NOW()", RegexOptions.IgnoreCase)
                If table Then parts(i) = Regex.Replace(parts(i), "\[(int|datetime|n?varchar|float|bit|money|varbinary)\](\s*\(\s*\d+\s*\))?", AddressOf ColumnType, RegexOptions.IgnoreCase)
            End If
        Next
        sql = String.Concat(parts)
        ' ALTER TABLE t ADD a ..., b ...: the columns in parentheses; ALTER COLUMN is MODIFY.
        ' UPDATE alias SET alias.x=... FROM t alias JOIN ... [WHERE ...] is UPDATE t alias JOIN ... SET ... [WHERE ...].
        Const opt As RegexOptions = RegexOptions.IgnoreCase Or RegexOptions.Singleline
        sql = Regex.Replace(sql, "^(\s*ALTER\s+TABLE\s+\S+\s+ADD\s+)(.+?)\s*;?\s*$", "$1($2)", opt)
        sql = Regex.Replace(sql, "^(\s*ALTER\s+TABLE\s+\S+\s+)ALTER\s+COLUMN\b", "$1MODIFY", opt)
        sql = Regex.Replace(sql, "^\s*UPDATE\s+(\w+)\s+SET\s+(\1\..+?)\s+FROM\s+(.+?)(\s+WHERE\s+.+)?$", "UPDATE $3 SET $2$4", opt)
        If limit <> "" Then sql = sql.TrimEnd().TrimEnd(";"c) & " LIMIT " & limit
        Return sql
    End Function

    ' A SQL Server column type in brackets ([int], [varchar](50), ...) as the shipped databases hold it.
    Private Function ColumnType(ByVal m As Match) As String
        Select Case m.Groups(1).Value.ToLowerInvariant()
            Case "bit" : Return "VARCHAR(5)"
            Case "float" : Return "DOUBLE"
            Case "money" : Return "DECIMAL(19,4)"
            Case "varbinary" : Return "BLOB"
            Case "nvarchar" : Return "VARCHAR" & m.Groups(2).Value
            Case Else : Return m.Groups(1).Value & m.Groups(2).Value
        End Select
    End Function

    ' A quoted literal ('...' with its quotes) as SQL Server reads it.
    Private Function Literal(ByVal q As String) As String
        Dim text As String = q.Substring(1, q.Length - 2).Replace("''", "'")
        Dim d As Date
        If IsDateText(text, d) Then Return "'" & d.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture) & "'"
        Return q.Replace("\", "\\")
    End Function

    ' True when the text is a whole date as VB writes a Date in the current culture (its short date,
    ' with or without its long time), dd-MMM-yyyy [HH:mm:ss] or yyyyMMdd HH:mm:ss.
    Private Function IsDateText(ByVal text As String, ByRef d As Date) As Boolean
        If text.Length < 6 OrElse text.Length > 40 Then Return False
        Dim c As CultureInfo = CultureInfo.CurrentCulture
        Dim f As DateTimeFormatInfo = c.DateTimeFormat
        Dim named() As String = {"dd-MMM-yyyy", "dd-MMM-yyyy HH:mm:ss", "yyyyMMdd HH:mm:ss"}
        Dim formats() As String = {f.ShortDatePattern & " " & f.LongTimePattern, f.ShortDatePattern, named(0), named(1)}
        Return Date.TryParseExact(text, formats, c, DateTimeStyles.None, d) OrElse
               Date.TryParseExact(text, named, CultureInfo.InvariantCulture, DateTimeStyles.None, d)
    End Function

    ''' <summary>The statements of a batch separated by line breaks (outside quotes).</summary>
    Friend Function Batch(ByVal sql As String) As List(Of String)
        Dim list As New List(Of String)()
        Dim cur As New StringBuilder()
        Dim inQuote As Boolean = False
        For Each ch As Char In sql
            If ch = "'"c Then inQuote = Not inQuote
            If Not inQuote AndAlso (ch = vbCr OrElse ch = vbLf) Then
                If cur.ToString().Trim() <> "" Then list.Add(cur.ToString().Trim())
                cur.Clear()
            Else
                cur.Append(ch)
            End If
        Next
        If cur.ToString().Trim() <> "" Then list.Add(cur.ToString().Trim())
        Return list
    End Function

#End Region

#Region "Commands SQL Server carries out itself"

    ' Carries out RESTORE, BACKUP and ALTER DATABASE. Returns their rows (an empty table when they
    ' give none), or Nothing when the statement is not one of these.
    Private Function Carry(ByVal sql As String) As DataTable
        Dim s As String = sql.Trim()
        Const opt As RegexOptions = RegexOptions.IgnoreCase Or RegexOptions.Singleline
        Dim m As Match = Regex.Match(s, "^RESTORE\s+FILELISTONLY\s+FROM\s+DISK\s*=\s*N?(" & QuotedPattern & ")", opt)
        If m.Success Then Return FileList(Unquote(m.Groups(1).Value))
        m = Regex.Match(s, "^RESTORE\s+DATABASE\s+" & NamePattern & "\s+FROM\s+DISK\s*=\s*N?(" & QuotedPattern & ")(.*)$", opt)
        If m.Success Then
            Restore(Unbracket(m.Groups(1).Value), Unquote(m.Groups(2).Value), m.Groups(3).Value)
            Return New DataTable()
        End If
        m = Regex.Match(s, "^BACKUP\s+DATABASE\s+" & NamePattern & "\s+TO\s+DISK\s*=\s*N?(" & QuotedPattern & ")", opt)
        If m.Success Then
            Backup(Unbracket(m.Groups(1).Value), Unquote(m.Groups(2).Value))
            Return New DataTable()
        End If
        m = Regex.Match(s, "^ALTER\s+DATABASE\s+" & NamePattern & "\s+MODIFY\s+NAME\s*=\s*" & NamePattern & "\s*;?$", opt)
        If m.Success Then
            Rename(Unbracket(m.Groups(1).Value), Unbracket(m.Groups(2).Value))
            Return New DataTable()
        End If
        m = Regex.Match(s, "^ALTER\s+DATABASE\s+" & NamePattern & "\s+MODIFY\s+FILE\s*\(\s*NAME\s*=\s*" & FileNamePattern & "\s*,\s*(NEWNAME|FILENAME)\s*=\s*" & FileNamePattern & "\s*\)\s*;?$", opt)
        If m.Success Then
            ModifyFile(Unbracket(m.Groups(1).Value), Unname(m.Groups(2).Value), m.Groups(3).Value, Unname(m.Groups(4).Value))
            Return New DataTable()
        End If
        m = Regex.Match(s, "^DROP\s+DATABASE\s+" & NamePattern & "\s*;?$", opt)
        If m.Success Then
            Drop(Unbracket(m.Groups(1).Value))
            Return New DataTable()
        End If
        ' MariaDB keeps no data or log files to release.
        If Regex.IsMatch(s, "^ALTER\s+DATABASE\s+" & NamePattern & "\s+(MODIFY\s+FILE\b|SET\s+(OFFLINE|ONLINE)\b)", opt) Then Return New DataTable()
        Return Nothing
    End Function

    ' RESTORE FILELISTONLY: the backup's logical data name (row 0) and log name (row 1).
    Private Function FileList(ByVal file As String) As DataTable
        Dim dt As New DataTable()
        dt.Columns.Add("LogicalName", GetType(String))
        Using r As New StreamReader(DiskPath(file))
            For Each key As String In {"-- LogicalData:", "-- LogicalLog:"}
                Dim line As String = r.ReadLine()
                If line Is Nothing OrElse Not line.StartsWith(key) Then Throw New InvalidDataException(file & " is not a backup")
                dt.Rows.Add(line.Substring(key.Length).Trim())
            Next
        End Using
        Return dt
    End Function

    ' RESTORE DATABASE db FROM DISK = 'file' WITH ... MOVE 'a' TO 'f', ... [REPLACE]: the script is
    ' run into a new database, and the files named after TO are made, empty.
    Private Sub Restore(ByVal db As String, ByVal file As String, ByVal options As String)
        Dim text As String = IO.File.ReadAllText(DiskPath(file))
        Using c As MySqlConnection = Connect("")
            If Regex.IsMatch(Regex.Replace(options, QuotedPattern, ""), "\bREPLACE\b", RegexOptions.IgnoreCase) Then
                Run(c, "DROP DATABASE IF EXISTS " & Ident(db))
            End If
            Run(c, "CREATE DATABASE " & Ident(db))
            Dim list As New List(Of String())()
            For Each mv As Match In Regex.Matches(options, "\bMOVE\s+N?(" & QuotedPattern & ")\s+TO\s+N?(" & QuotedPattern & ")", RegexOptions.IgnoreCase)
                list.Add({Unquote(mv.Groups(1).Value), Unquote(mv.Groups(2).Value)})
            Next
            SetFiles(c, db, list)
        End Using
        Using c As MySqlConnection = Connect(db)
            For Each st As String In Script(text)
                Run(c, st)
            Next
        End Using
        For Each f As String() In Files(db)
            MakeFile(f(1))
        Next
    End Sub

    ' BACKUP DATABASE db TO DISK = 'file': the database written as a script.
    Private Sub Backup(ByVal db As String, ByVal file As String)
        Dim path As String = DiskPath(file)
        Directory.CreateDirectory(IO.Path.GetDirectoryName(IO.Path.GetFullPath(path)))
        Using c As MySqlConnection = Connect(db), w As New StreamWriter(path, False, New UTF8Encoding(False))
            w.WriteLine("-- LogicalData: " & db)
            w.WriteLine("-- LogicalLog: " & db & "_log")
            For Each t As String In Tables(c, db)
                ' Without MSSQL's options SHOW CREATE TABLE keeps AUTO_INCREMENT and the table options.
                Run(c, "SET SESSION sql_mode=''")
                Try
                    Using cmd As New MySqlCommand("SHOW CREATE TABLE `" & t.Replace("`", "``") & "`", c), r As MySqlDataReader = cmd.ExecuteReader()
                        r.Read()
                        w.WriteLine(r.GetString(1) & ";")
                    End Using
                Finally
                    Run(c, "SET SESSION sql_mode=DEFAULT")
                End Try
                Using cmd As New MySqlCommand("SELECT * FROM `" & t.Replace("`", "``") & "`", c), r As MySqlDataReader = cmd.ExecuteReader()
                    While r.Read()
                        Dim v(r.FieldCount - 1) As String
                        For i As Integer = 0 To r.FieldCount - 1
                            v(i) = Value(r.GetValue(i))
                        Next
                        w.WriteLine("INSERT INTO `" & t.Replace("`", "``") & "` VALUES (" & String.Join(",", v) & ");")
                    End While
                End Using
            Next
        End Using
    End Sub

    ' A value as a SQL literal in a backup.
    Private Function Value(ByVal v As Object) As String
        If v Is Nothing OrElse IsDBNull(v) Then Return "NULL"
        If TypeOf v Is String OrElse TypeOf v Is Guid OrElse TypeOf v Is TimeSpan Then Return "'" & v.ToString().Replace("'", "''") & "'"
        If TypeOf v Is Date Then Return "'" & CDate(v).ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture) & "'"
        If TypeOf v Is Boolean Then Return If(CBool(v), "1", "0")
        If TypeOf v Is Byte() Then
            Dim b() As Byte = CType(v, Byte())
            If b.Length = 0 Then Return "''"
            Return "0x" & BitConverter.ToString(b).Replace("-", "")
        End If
        Return Convert.ToString(v, CultureInfo.InvariantCulture)
    End Function

    ' ALTER DATABASE a MODIFY NAME = b: every table moves to a new database b, and a is dropped.
    Private Sub Rename(ByVal a As String, ByVal b As String)
        Using c As MySqlConnection = Connect("")
            Dim list As List(Of String) = Tables(c, a)
            Run(c, "CREATE DATABASE " & Ident(b))
            SetFiles(c, b, Files(a))
            For Each t As String In list
                Run(c, "RENAME TABLE " & Ident(a) & ".`" & t.Replace("`", "``") & "` TO " & Ident(b) & ".`" & t.Replace("`", "``") & "`")
            Next
            Run(c, "DROP DATABASE " & Ident(a))
        End Using
    End Sub

    ' SQL Server keeps each database's files (logical name and file, as RESTORE ... MOVE and MODIFY
    ' FILE set them) and deletes them when the database is dropped. Here the list is the database's
    ' comment, one "logical|file" a line.
    Private Function Files(ByVal db As String) As List(Of String())
        Dim list As New List(Of String())()
        Using c As MySqlConnection = Connect(""), cmd As New MySqlCommand("SELECT SCHEMA_COMMENT FROM information_schema.SCHEMATA WHERE LOWER(SCHEMA_NAME)=LOWER(@db)", c)
            cmd.Parameters.AddWithValue("@db", db)
            For Each line As String In Convert.ToString(cmd.ExecuteScalar()).Split(ChrW(10))
                Dim i As Integer = line.IndexOf("|"c)
                If i > 0 Then list.Add({line.Substring(0, i), line.Substring(i + 1)})
            Next
        End Using
        Return list
    End Function

    Private Sub SetFiles(ByVal c As MySqlConnection, ByVal db As String, ByVal list As List(Of String()))
        Dim text As String = String.Join(ChrW(10), list.Select(Function(f) f(0) & "|" & f(1)))
        Run(c, "ALTER DATABASE " & Ident(db) & " COMMENT = '" & text.Replace("'", "''") & "'")
    End Sub

    ' ALTER DATABASE db MODIFY FILE (NAME = a, FILENAME = 'f' or NEWNAME = b): the file list follows.
    Private Sub ModifyFile(ByVal db As String, ByVal logical As String, ByVal what As String, ByVal value As String)
        Dim list As List(Of String()) = Files(db)
        For Each f As String() In list
            If String.Compare(f(0), logical, True) <> 0 Then Continue For
            If what.ToUpperInvariant() = "NEWNAME" Then f(0) = value Else f(1) = value
        Next
        Using c As MySqlConnection = Connect("")
            SetFiles(c, db, list)
        End Using
    End Sub

    ' DROP DATABASE db: the database and its files.
    Private Sub Drop(ByVal db As String)
        Dim list As List(Of String()) = Files(db)
        Using c As MySqlConnection = Connect("")
            Run(c, "DROP DATABASE " & Ident(db))
        End Using
        For Each f As String() In list
            Dim p As String = DiskPath(f(1))
            If IO.File.Exists(p) Then IO.File.Delete(p)
        Next
    End Sub

    Private Function Tables(ByVal c As MySqlConnection, ByVal db As String) As List(Of String)
        Dim list As New List(Of String)()
        Using cmd As New MySqlCommand("SHOW FULL TABLES FROM " & Ident(db) & " WHERE Table_type='BASE TABLE'", c), r As MySqlDataReader = cmd.ExecuteReader()
            While r.Read()
                list.Add(r.GetString(0))
            End While
        End Using
        Return list
    End Function

    ' The statements of a backup script: each ends with ";" at the end of a line outside quotes.
    ' Comment lines between statements are skipped.
    Private Function Script(ByVal text As String) As List(Of String)
        Dim list As New List(Of String)()
        Dim cur As New StringBuilder()
        Dim inQuote As Boolean = False
        For Each line As String In text.Split(ChrW(10))
            If Not inQuote AndAlso cur.Length = 0 AndAlso (line.Trim() = "" OrElse line.TrimStart().StartsWith("--")) Then Continue For
            cur.Append(line)
            For Each ch As Char In line
                If ch = "'"c Then inQuote = Not inQuote
            Next
            If Not inQuote AndAlso line.TrimEnd().EndsWith(";") Then
                Dim st As String = cur.ToString().TrimEnd()
                list.Add(st.Substring(0, st.Length - 1))
                cur.Clear()
            Else
                cur.Append(ChrW(10))
            End If
        Next
        If cur.ToString().Trim() <> "" Then list.Add(cur.ToString())
        Return list
    End Function

    ' A statement of the stand-in's own, or of a script (whose quoted backslashes are ordinary
    ' characters, as SQL Server reads them).
    Private Sub Run(ByVal c As MySqlConnection, ByVal sql As String)
        Dim parts() As String = Regex.Split(sql, "(" & QuotedPattern & ")")
        For i As Integer = 1 To parts.Length - 1 Step 2
            parts(i) = parts(i).Replace("\", "\\")
        Next
        Using cmd As New MySqlCommand(String.Concat(parts), c)
            cmd.CommandTimeout = 0
            cmd.ExecuteNonQuery()
        End Using
    End Sub

#End Region

#Region "Names and files"

    Private Function Unquote(ByVal q As String) As String
        Return q.Substring(1, q.Length - 2).Replace("''", "'")
    End Function

    Private Function Unname(ByVal name As String) As String
        If name.StartsWith("N'", StringComparison.OrdinalIgnoreCase) Then name = name.Substring(1)
        If name.StartsWith("'") Then Return Unquote(name)
        Return name
    End Function

    Private Function Unbracket(ByVal name As String) As String
        If name.StartsWith("[") Then Return name.Substring(1, name.Length - 2).Replace("]]", "]")
        Return name
    End Function

    Private Function Ident(ByVal name As String) As String
        Return "`" & name.Replace("`", "``") & "`"
    End Function

    ''' <summary>
    ''' Where a file the program names (a Windows path such as "C:\TSDATA\Temp\BKUP.BAK" or
    ''' Application.StartupPath &amp; "\Resources\YSGSETUP.BAK") lies here. Mono on Linux keeps a name
    ''' with a drive letter as one file name in the current folder, and the program's own File.Copy,
    ''' File.Move and File.Exists use it so: such a file is taken as it is. Any other name is read with
    ''' its backslashes as folder separators, as MONO_IOMAP=all opens files.
    ''' </summary>
    Friend Function DiskPath(ByVal name As String) As String
        If IO.File.Exists(name) Then Return name
        Return name.Replace("\"c, IO.Path.DirectorySeparatorChar)
    End Function

    ' A file named after MOVE ... TO: made empty where the program's own File.Move looks for it,
    ' which is the name as it is (see DiskPath).
    Private Sub MakeFile(ByVal name As String)
        Dim full As String = IO.Path.GetFullPath(name)
        Directory.CreateDirectory(IO.Path.GetDirectoryName(full))
        If IO.File.Exists(name) Then IO.File.Delete(name)
        ' File.Move takes the name as it is, also under MONO_IOMAP (which would open "C:/...").
        Dim tmp As String = IO.Path.Combine(IO.Path.GetDirectoryName(full), Guid.NewGuid().ToString("N") & ".tmp")
        IO.File.WriteAllBytes(tmp, New Byte() {})
        IO.File.Move(tmp, name)
    End Sub

#End Region

End Module
