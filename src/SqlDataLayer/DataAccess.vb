Imports System.Configuration
Imports Npgsql

Namespace Cylaza.Sysatro.CAS.SqlDataLayer

    ' Opens the connection named HospitalDb in Web.config. PostgreSQL stands in for the hospital's Oracle database.
    Public Class DataAccess

        ''' <summary>
        ''' Fills a new DataTable with every row sSql returns; an empty ParamArray adds no
        ''' parameters.
        ''' </summary>
        Public Function GetDataTable(ByVal sSql As String, ByVal ParamArray parameters() As NpgsqlParameter) As DataTable
            Dim dt As New DataTable
            ' Using closes the connection even when Fill throws, and the exception then reaches
            ' the caller.
            Using con As New NpgsqlConnection(ConfigurationManager.ConnectionStrings("HospitalDb").ConnectionString)
                Using cmd As New NpgsqlCommand(sSql, con)
                    cmd.Parameters.AddRange(parameters)
                    Using da As New NpgsqlDataAdapter(cmd)
                        ' Fill opens the closed connection itself and closes it after reading.
                        da.Fill(dt)
                    End Using
                End Using
            End Using
            Return dt
        End Function

    End Class

End Namespace
