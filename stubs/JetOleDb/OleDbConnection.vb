' A stand-in for OleDbConnection of System.Data.OleDb with the Jet OLE DB provider
' (Microsoft.Jet.OLEDB.4.0), which Mono does not implement. It keeps only what EvtaRa calls.
' The connection string chooses the back-end, all of it SQLite through Mono.Data.Sqlite:
' - no Extended Properties: the Data Source is a database file, opened as an SQLite file;
' - Extended Properties=text: every delimited file of the Data Source folder becomes a table
'   of an in-memory database, named like the file (language.txt), the first row naming the columns;
' - Extended Properties=dBASE IV: every .dbf of the folder becomes a table named like the file
'   without its extension (dbftemp).
' The files are read on Open, so each Fill sees them as they are then.
Imports System.Data.Common
Imports System.Globalization
Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Implements IDisposable

        Public Property ConnectionString As String
        Friend Db As SqliteConnection

        Public Sub New()
        End Sub

        Public Sub New(ByVal connectionString As String)
            Me.ConnectionString = connectionString
        End Sub

        Public Sub Open()
            If Db IsNot Nothing Then Throw New InvalidOperationException("The connection is already open.")
            Dim cs As New DbConnectionStringBuilder With {.ConnectionString = ConnectionString}
            ' Windows paths work: "\" becomes "/", and "dir/\file" one separator.
            Dim source As String = Regex.Replace(CStr(cs("Data Source")).Replace("\"c, "/"c), "/{2,}", "/")
            Dim props As String = If(cs.ContainsKey("Extended Properties"), CStr(cs("Extended Properties")), "")
            Dim db1 As New SqliteConnection("Data Source=" & If(props = "", source & ";FailIfMissing=True", ":memory:"))
            db1.Open()
            Try
                For Each f As String In If(props = "", New String() {}, Directory.GetFiles(source))
                    Dim ext As String = Path.GetExtension(f).ToLowerInvariant()
                    If props.StartsWith("text", StringComparison.OrdinalIgnoreCase) AndAlso Array.IndexOf({".txt", ".csv", ".tab", ".asc"}, ext) >= 0 Then
                        LoadText(db1, f)
                    ElseIf props.StartsWith("dBASE", StringComparison.OrdinalIgnoreCase) AndAlso ext = ".dbf" Then
                        LoadDbf(db1, f)
                    End If
                Next
            Catch
                db1.Dispose()
                Throw
            End Try
            Db = db1
        End Sub

        Public Sub Close()
            If Db IsNot Nothing Then Db.Dispose()
            Db = Nothing
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub

        ' Jet's text driver without a schema.ini: comma-separated, fields in double quotes with ""
        ' for a quote, ANSI text (a UTF-8 byte order mark is honoured). A column whose cells are
        ' all whole numbers is numeric (formulario), the others are text; an empty text cell reads "".
        Private Shared Sub LoadText(ByVal db1 As SqliteConnection, ByVal file As String)
            Dim text As String
            Using r As New StreamReader(file, Encoding.GetEncoding(1252), True)
                text = r.ReadToEnd()
            End Using
            Dim rows As New List(Of List(Of String)), row As New List(Of String), cell As New StringBuilder, quoted As Boolean
            For i As Integer = 0 To text.Length
                Dim c As Char = If(i < text.Length, text(i), ControlChars.Lf)
                If quoted AndAlso c = """"c AndAlso i + 1 < text.Length AndAlso text(i + 1) = """"c Then
                    cell.Append(c) : i += 1
                ElseIf c = """"c Then
                    quoted = Not quoted
                ElseIf quoted OrElse (c <> ","c AndAlso c <> ControlChars.Lf AndAlso c <> ControlChars.Cr) Then
                    cell.Append(c)
                ElseIf c <> ControlChars.Cr Then
                    row.Add(cell.ToString()) : cell.Clear()
                    If c = ControlChars.Lf Then
                        If row.Count > 1 OrElse row(0) <> "" Then rows.Add(row)
                        row = New List(Of String)
                    End If
                End If
            Next
            Dim names As List(Of String) = rows(0), types As New List(Of String)
            For k As Integer = 0 To names.Count - 1
                If names(k) = "" Then names(k) = "F" & (k + 1)
                Dim col As Integer = k
                types.Add(If(rows.Skip(1).All(Function(x) col >= x.Count OrElse x(col) = "" OrElse Regex.IsMatch(x(col), "^\s*-?\d{1,18}\s*$")), "INTEGER", "TEXT"))
            Next
            rows.RemoveAt(0)
            Fill(db1, Path.GetFileName(file), names, types, rows.Select(Function(x) Enumerable.Range(0, names.Count).Select(Function(k) _
                If(k >= x.Count OrElse x(k) = "", If(types(k) = "TEXT", "", CObj(DBNull.Value)), If(types(k) = "TEXT", x(k), CObj(CLng(x(k)))))).ToArray()))
        End Sub

        ' Jet's dBASE driver: records marked deleted are skipped; C is text (compared without
        ' regard to case, as Jet does), N and F are Double, L Boolean, D a date, blank is Null.
        ' The code page comes from the language driver byte (437, 850, otherwise 1252).
        Private Shared Sub LoadDbf(ByVal db1 As SqliteConnection, ByVal file As String)
            Dim b As Byte() = IO.File.ReadAllBytes(file)
            Dim count As Integer = BitConverter.ToInt32(b, 4), headLen As Integer = BitConverter.ToUInt16(b, 8), recLen As Integer = BitConverter.ToUInt16(b, 10)
            Dim enc As Encoding = Encoding.GetEncoding(If(b(29) = 1, 437, If(b(29) = 2, 850, 1252)))
            Dim names As New List(Of String), types As New List(Of String), kinds As New List(Of Char), offsets As New List(Of Integer), lens As New List(Of Integer)
            Dim off As Integer = 1
            For p As Integer = 32 To headLen - 32 Step 32
                If b(p) = &HD Then Exit For
                names.Add(Encoding.ASCII.GetString(b, p, 11).Split(ChrW(0))(0))
                kinds.Add(Char.ToUpperInvariant(ChrW(b(p + 11))))
                types.Add(If("NF".Contains(kinds.Last), "DOUBLE", If(kinds.Last = "L"c, "BOOLEAN", If(kinds.Last = "D"c, "DATETIME", "TEXT COLLATE NOCASE"))))
                offsets.Add(off) : lens.Add(b(p + 16)) : off += b(p + 16)
            Next
            Dim rows As New List(Of Object())
            For r As Integer = 0 To count - 1
                Dim start As Integer = headLen + r * recLen
                If start + recLen > b.Length Then Exit For
                If b(start) = AscW("*"c) Then Continue For
                Dim values(names.Count - 1) As Object
                For k As Integer = 0 To names.Count - 1
                    Dim s As String = enc.GetString(b, start + offsets(k), lens(k)).TrimEnd(" "c, ChrW(0))
                    Dim d As Double, t As Date
                    values(k) = DBNull.Value
                    Select Case kinds(k)
                        Case "N"c, "F"c
                            If Double.TryParse(s, NumberStyles.Float, CultureInfo.InvariantCulture, d) Then values(k) = d
                        Case "L"c
                            If s <> "" AndAlso "TtYyFfNn".Contains(s(0)) Then values(k) = "TtYy".Contains(s(0))
                        Case "D"c
                            If Date.TryParseExact(s, "yyyyMMdd", CultureInfo.InvariantCulture, DateTimeStyles.None, t) Then values(k) = t
                        Case Else
                            If s <> "" Then values(k) = s
                    End Select
                Next
                rows.Add(values)
            Next
            Fill(db1, Path.GetFileNameWithoutExtension(file), names, types, rows)
        End Sub

        ' Creates the table (plain, so rows come back in file order) and inserts the rows.
        Private Shared Sub Fill(ByVal db1 As SqliteConnection, ByVal table As String, ByVal names As List(Of String), ByVal types As List(Of String), ByVal rows As IEnumerable(Of Object()))
            Dim q As Func(Of String, String) = Function(n) """" & n.Replace("""", """""") & """"
            Using tr As SqliteTransaction = db1.BeginTransaction(), cmd As New SqliteCommand(db1)
                cmd.CommandText = "CREATE TABLE " & q(table) & " (" & String.Join(", ", names.Select(Function(n, k) q(n) & " " & types(k))) & ")"
                cmd.ExecuteNonQuery()
                cmd.CommandText = "INSERT INTO " & q(table) & " VALUES (" & String.Join(", ", names.Select(Function(n) "?")) & ")"
                For Each values As Object() In rows
                    cmd.Parameters.Clear()
                    For Each v As Object In values
                        cmd.Parameters.Add(New SqliteParameter With {.Value = v})
                    Next
                    cmd.ExecuteNonQuery()
                Next
                tr.Commit()
            End Using
        End Sub

    End Class

End Namespace
