Imports MySql.Data.MySqlClient

''' <summary>
''' Database access for the screen. Values of new SQL go in as parameters @p0, @p1, ... in the
''' order given after the SQL text.
''' </summary>
Module DBFunctions
    Public dsnCompType As String = "MYSQL"
    Public dsnCompStr As String = ""

    ''' <summary>
    ''' Rows of a query. On failure the error is shown and an empty table comes back, so callers
    ''' can always read Rows.Count.
    ''' </summary>
    Public Function getdata(ByVal CompType As String, ByVal CompStr As String, ByVal sql As String, ByVal ParamArray values() As Object) As DataTable
        Dim dt As New DataTable
        Try
            Using cn As New MySqlConnection(CompStr)
                Using da As New MySqlDataAdapter(MakeCommand(CompType, cn, sql, values))
                    da.Fill(dt)
                End Using
            End Using
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "Database Error")
        End Try
        Return dt
    End Function

    ''' <summary>
    ''' Runs a statement, or several separated by ";", and returns "" on success, else the error
    ''' message.
    ''' </summary>
    Public Function exec_sql(ByVal CompType As String, ByVal CompStr As String, ByVal sql As String, ByVal ParamArray values() As Object) As String
        Try
            Using cn As New MySqlConnection(CompStr)
                cn.Open()
                MakeCommand(CompType, cn, sql, values).ExecuteNonQuery()
            End Using
        Catch ex As Exception
            Return ex.Message
        End Try
        Return ""
    End Function

    ''' <summary>
    ''' First value of the first row as text; "" for no row or NULL.
    ''' </summary>
    Public Function getitem(ByVal CompType As String, ByVal CompStr As String, ByVal sql As String, ByVal ParamArray values() As Object) As String
        Dim dt As DataTable = getdata(CompType, CompStr, sql, values)
        If dt.Rows.Count = 0 OrElse IsDBNull(dt.Rows(0).Item(0)) Then Return ""
        Return dt.Rows(0).Item(0).ToString()
    End Function

    ''' <summary>
    ''' The screen's SQL is written for SQL Server; on MYSQL its isnull(x,y) and len(x) become
    ''' ifnull and char_length.
    ''' </summary>
    Private Function MakeCommand(ByVal CompType As String, ByVal cn As MySqlConnection, ByVal sql As String, ByVal values() As Object) As MySqlCommand
        If UCase(CompType) = "MYSQL" Then
            sql = Regex.Replace(sql, "\bisnull\s*\(", "ifnull(", RegexOptions.IgnoreCase)
            sql = Regex.Replace(sql, "\blen\s*\(", "char_length(", RegexOptions.IgnoreCase)
        End If
        Dim cmd As New MySqlCommand(sql, cn)
        For i As Integer = 0 To values.Length - 1
            cmd.Parameters.AddWithValue("@p" & i, values(i))
        Next
        Return cmd
    End Function
End Module
