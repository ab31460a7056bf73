''' <summary>
''' Arranges and reads the page's data in the database that src/web.config names.
''' </summary>
Public Module Db

    Private ReadOnly ConnectionString As String = ReadConnectionString()

    ''' <summary>Runs the statement with the values as parameters @p0, @p1, ...</summary>
    Public Sub Execute(ByVal sql As String, ByVal ParamArray values As Object())
        Using _con As New NpgsqlConnection(ConnectionString), _cmd As NpgsqlCommand = Command(_con, sql, values)
            _cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>The rows of the query, each as its columns joined with "|".</summary>
    Public Function Rows(ByVal sql As String, ByVal ParamArray values As Object()) As List(Of String)
        Dim _rows As New List(Of String)
        Using _con As New NpgsqlConnection(ConnectionString), _cmd As NpgsqlCommand = Command(_con, sql, values)
            Using _reader = _cmd.ExecuteReader()
                While _reader.Read()
                    _rows.Add(String.Join("|", Enumerable.Range(0, _reader.FieldCount).Select(Function(c) Convert.ToString(_reader(c)))))
                End While
            End Using
        End Using
        Return _rows
    End Function

    Private Function Command(ByVal con As NpgsqlConnection, ByVal sql As String, ByVal values As Object()) As NpgsqlCommand
        con.Open()
        Dim _cmd As New NpgsqlCommand(sql, con)
        For _i As Integer = 0 To values.Length - 1
            _cmd.Parameters.AddWithValue("p" & _i, values(_i))
        Next
        Return _cmd
    End Function

    Private Function ReadConnectionString() As String
        Dim _folder As New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        While Not File.Exists(Path.Combine(_folder.FullName, "src", "web.config"))
            _folder = _folder.Parent
        End While
        Return XDocument.Load(Path.Combine(_folder.FullName, "src", "web.config")).Descendants("add").First(Function(a) a.@name = "CASConnection").@connectionString
    End Function

End Module
