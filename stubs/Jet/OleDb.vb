' Stand-in for the Jet OLE DB provider (shared/PLAN.md, "stubs/Jet"): System.Data.OleDb cannot open
' .mdb files here, so the OleDb types the parts call are defined again and hand the work to SQLite
' through Mono.Data.Sqlite. "Data Source=<folder>\X.mdb" opens <folder>/X.db, which is built from
' <folder>/X.sql when it is missing or older than the script.
' The Jet SQL stays as the parts wrote it; the only rewrites are for what SQLite reads otherwise:
' "TOP n" becomes "LIMIT n", True/False become -1/0 as Jet stores them, and a + beside a string
' literal, which joins text in Jet, becomes ||. Dates, whether bound as dates or as text in the
' culture's form (as Jet reads text into a date column), are bound as ISO text (yyyy-MM-dd, with
' the time where there is one), the form the .sql scripts store them in, so that they compare,
' sort and read back as dates. LIKE reads a date column as Jet does, as its text in the culture's
' short date form (with the time where there is one): the column goes through JETTEXT.
Imports System.Data
Imports System.IO
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Implements IDisposable

        Private ReadOnly connection As New SqliteConnection()
        Private source As String

        Shared Sub New()
            SqliteFunction.RegisterFunction(GetType(JetText))
        End Sub

        Public Sub New()
        End Sub

        Public Sub New(ByVal connectionString As String)
            Me.ConnectionString = connectionString
        End Sub

        Public Property ConnectionString() As String
            Get
                Return source
            End Get
            Set(ByVal value As String)
                source = value
                Dim m As Match = Regex.Match(value, "Data Source\s*=\s*([^;]+)", RegexOptions.IgnoreCase)
                If m.Success Then connection.ConnectionString = "Data Source=" & DatabaseFile(m.Groups(1).Value.Trim())
            End Set
        End Property

        Public ReadOnly Property State() As ConnectionState
            Get
                Return connection.State
            End Get
        End Property

        Friend ReadOnly Property Sqlite() As SqliteConnection
            Get
                Return connection
            End Get
        End Property

        Public Sub Open()
            If connection.State <> ConnectionState.Open Then connection.Open()
        End Sub

        Public Sub Close()
            connection.Close()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            connection.Dispose()
        End Sub

        ''' <summary>
        ''' The SQLite file that stands for a .mdb path, built from the .sql script beside it when
        ''' it is missing or older than the script.
        ''' </summary>
        Private Shared Function DatabaseFile(ByVal mdb As String) As String
            mdb = mdb.Replace("\"c, Path.DirectorySeparatorChar)
            Dim folder As String = Path.GetDirectoryName(Path.GetFullPath(mdb))
            Dim name As String = Path.GetFileNameWithoutExtension(mdb)
            Dim script As String = Path.Combine(folder, name & ".sql")
            For Each f As String In If(Directory.Exists(folder), Directory.GetFiles(folder, "*.sql"), New String() {})
                If String.Equals(Path.GetFileName(f), name & ".sql", StringComparison.OrdinalIgnoreCase) Then script = f
            Next
            Dim db As String = Path.ChangeExtension(script, ".db")
            If File.Exists(script) AndAlso (Not File.Exists(db) OrElse File.GetLastWriteTimeUtc(db) < File.GetLastWriteTimeUtc(script)) Then
                SyncLock GetType(OleDbConnection)
                    Dim building As String = db & ".building"
                    If File.Exists(building) Then File.Delete(building)
                    Using cn As New SqliteConnection("Data Source=" & building)
                        cn.Open()
                        Using cmd As New SqliteCommand(File.ReadAllText(script), cn)
                            cmd.ExecuteNonQuery()
                        End Using
                    End Using
                    If File.Exists(db) Then File.Delete(db)
                    File.Move(building, db)
                End SyncLock
            End If
            Return db
        End Function
    End Class

    Public Enum OleDbType
        [Boolean] = 11
        [Integer] = 3
        [Double] = 5
        Currency = 6
        [Date] = 7
        VarWChar = 202
    End Enum

    Public Class OleDbParameter
        Public Sub New(ByVal name As String, ByVal type As OleDbType)
            ParameterName = name
            OleDbType = type
        End Sub

        Public Property ParameterName() As String
        Public Property OleDbType() As OleDbType
        Public Property Value() As Object
    End Class

    Public Class OleDbParameterCollection
        Inherits Collections.ObjectModel.Collection(Of OleDbParameter)

        Public Overloads Function Add(ByVal name As String, ByVal type As OleDbType) As OleDbParameter
            Dim p As New OleDbParameter(name, type)
            Add(p)
            Return p
        End Function

        Public Function AddWithValue(ByVal name As String, ByVal value As Object) As OleDbParameter
            Dim p As OleDbParameter = Add(name, OleDbType.VarWChar)
            p.Value = value
            Return p
        End Function
    End Class

    ''' <summary>JETTEXT(x): a date stored as ISO text as Jet shows it in text (the culture's short date, and the time where there is one); any other value as it is.</summary>
    <SqliteFunction(Name:="JETTEXT", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Public Class JetText
        Inherits SqliteFunction

        Public Overrides Function Invoke(ByVal args() As Object) As Object
            Dim day As DateTime
            Dim text As String = TryCast(args(0), String)
            If text Is Nothing OrElse Not Regex.IsMatch(text, "^\d{4}-\d{2}-\d{2}( \d{2}:\d{2}(:\d{2})?)?$") _
                OrElse Not DateTime.TryParse(text, Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, day) Then Return args(0)
            Return day.ToString(If(day.TimeOfDay = TimeSpan.Zero, "d", "G"), Globalization.CultureInfo.CurrentCulture)
        End Function
    End Class

    Public Class OleDbCommand
        Implements IDisposable

        Public Sub New()
        End Sub

        Public Sub New(ByVal commandText As String, ByVal connection As OleDbConnection)
            Me.CommandText = commandText
            Me.Connection = connection
        End Sub

        Public Property Connection() As OleDbConnection
        Public Property CommandText() As String
        Public Property CommandType() As CommandType = CommandType.Text
        Public ReadOnly Property Parameters() As New OleDbParameterCollection()

        ''' <summary>The command for SQLite: the text rewritten where Jet SQL differs, the parameters bound in order.</summary>
        Friend Function ToSqlite() As SqliteCommand
            Dim sql As String = CommandText
            If CommandType = CommandType.TableDirect Then sql = "SELECT * FROM [" & sql & "]"
            Dim top As Match = Regex.Match(sql, "^\s*select\s+(distinct\s+)?top\s+(\d+)\s+", RegexOptions.IgnoreCase)
            If top.Success Then
                sql = "SELECT " & top.Groups(1).Value & sql.Substring(top.Length).TrimEnd().TrimEnd(";"c) & " LIMIT " & top.Groups(2).Value
            End If
            Dim pieces() As String = sql.Split("'"c)
            For i As Integer = 0 To pieces.Length - 1 Step 2
                pieces(i) = Regex.Replace(pieces(i), "\bTrue\b", "-1", RegexOptions.IgnoreCase)
                pieces(i) = Regex.Replace(pieces(i), "\bFalse\b", "0", RegexOptions.IgnoreCase)
                ' A + next to a string literal joins text, which SQLite writes ||.
                If i > 0 Then pieces(i) = Regex.Replace(pieces(i), "^(\s*)\+", "$1||")
                If i < pieces.Length - 1 Then pieces(i) = Regex.Replace(pieces(i), "\+(\s*)$", "||$1")
                pieces(i) = Regex.Replace(pieces(i), "(\[[^\]]+\]|[\w.]+)(\s+like\s)", "JETTEXT($1)$2", RegexOptions.IgnoreCase)
            Next
            sql = String.Join("'", pieces)
            Dim cmd As New SqliteCommand(sql, Connection.Sqlite)
            For Each p As OleDbParameter In Parameters
                cmd.Parameters.Add(New SqliteParameter() With {.Value = Stored(p.Value)})
            Next
            Return cmd
        End Function

        ''' <summary>A parameter's value as SQLite stores it: dates (and text that is a whole date in the culture's form) as ISO text.</summary>
        Private Shared Function Stored(ByVal value As Object) As Object
            Dim day As DateTime
            Dim text As String = TryCast(value, String)
            If TypeOf value Is DateTime Then
                day = CDate(value)
            ElseIf text Is Nothing OrElse Not Regex.IsMatch(text, "^\d{1,4}[/.-]\d{1,2}[/.-]\d{1,4}( .+)?$") _
                OrElse Not DateTime.TryParse(text, Globalization.CultureInfo.CurrentCulture, Globalization.DateTimeStyles.None, day) Then
                Return If(value, DBNull.Value)
            End If
            Return day.ToString(If(day.TimeOfDay = TimeSpan.Zero, "yyyy-MM-dd", "yyyy-MM-dd HH:mm:ss"), Globalization.CultureInfo.InvariantCulture)
        End Function

        ''' <summary>Runs the command on an open connection, opening and closing it around the call when it was closed.</summary>
        Friend Function Run(Of T)(ByVal work As Func(Of SqliteCommand, T)) As T
            Dim wasClosed As Boolean = Connection.State <> ConnectionState.Open
            Connection.Open()
            Try
                Using cmd As SqliteCommand = ToSqlite()
                    Return work(cmd)
                End Using
            Finally
                If wasClosed Then Connection.Close()
            End Try
        End Function

        Public Function ExecuteNonQuery() As Integer
            Return Run(Function(cmd) cmd.ExecuteNonQuery())
        End Function

        Public Function ExecuteScalar() As Object
            Return Run(Function(cmd) cmd.ExecuteScalar())
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class OleDbDataAdapter
        Implements IDisposable

        Public Sub New()
        End Sub

        Public Sub New(ByVal selectCommandText As String, ByVal selectConnection As OleDbConnection)
            SelectCommand = New OleDbCommand(selectCommandText, selectConnection)
        End Sub

        Public Sub New(ByVal selectCommand As OleDbCommand)
            Me.SelectCommand = selectCommand
        End Sub

        Public Property SelectCommand() As OleDbCommand

        ''' <summary>Adds the rows of the select command to the named table of the data set, making it from the result's columns if it is new.</summary>
        Public Function Fill(ByVal dataSet As DataSet, ByVal srcTable As String) As Integer
            If Not dataSet.Tables.Contains(srcTable) Then dataSet.Tables.Add(srcTable)
            Return Fill(dataSet.Tables(srcTable))
        End Function

        Public Function Fill(ByVal dataSet As DataSet) As Integer
            Return Fill(dataSet, "Table")
        End Function

        ''' <summary>
        ''' Adds the rows of the select command to the table, adding the columns it lacks by name
        ''' (a second column of one name gets a 1 behind it), as unchanged rows and with no keys
        ''' or constraints taken from the tables the rows come from.
        ''' </summary>
        Public Function Fill(ByVal dataTable As DataTable) As Integer
            Return SelectCommand.Run(
                Function(cmd)
                    Dim count As Integer = 0
                    Using reader As SqliteDataReader = cmd.ExecuteReader()
                        Dim names(reader.FieldCount - 1) As String
                        For i As Integer = 0 To reader.FieldCount - 1
                            names(i) = reader.GetName(i)
                            If Array.IndexOf(names, names(i)) < i Then names(i) &= "1"
                            If Not dataTable.Columns.Contains(names(i)) Then dataTable.Columns.Add(names(i), reader.GetFieldType(i))
                        Next
                        While reader.Read()
                            Dim row As DataRow = dataTable.NewRow()
                            For i As Integer = 0 To reader.FieldCount - 1
                                row(names(i)) = reader.GetValue(i)
                            Next
                            dataTable.Rows.Add(row)
                            row.AcceptChanges()
                            count += 1
                        End While
                    End Using
                    Return count
                End Function)
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

End Namespace
