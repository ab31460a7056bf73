Namespace Cylaza.Sysatro.CAS.Core

    ''' <summary>
    ''' Connections to the database that the CASConnection setting in web.config names.
    ''' </summary>
    Friend Module DataAccess

        Friend Function OpenConnection() As NpgsqlConnection
            Dim _con As New NpgsqlConnection(ConfigurationManager.ConnectionStrings("CASConnection").ConnectionString)
            _con.Open()
            Return _con
        End Function

        ''' <summary>
        ''' Runs the query with the given parameters and returns its rows.
        ''' </summary>
        Friend Function GetDataTable(ByVal sql As String, ByVal ParamArray parameters As NpgsqlParameter()) As DataTable
            Dim _dt As New DataTable
            Using _con As NpgsqlConnection = OpenConnection(), _cmd As New NpgsqlCommand(sql, _con)
                _cmd.Parameters.AddRange(parameters)
                Using _da As New NpgsqlDataAdapter(_cmd)
                    _da.Fill(_dt)
                End Using
            End Using
            Return _dt
        End Function

    End Module

End Namespace
