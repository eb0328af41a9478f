Option Strict On
Imports MySql.Data.MySqlClient

Module MySQL_Data

    ''' <summary>
    ''' A single shared connection is used by every call in this module. It must be open before any
    ''' query runs.
    ''' </summary>
    Public conn As New MySqlConnection
    Private ConnStr As String

    Public Function ExecuteNonMysqlQuery(sql As String) As Boolean
        Try
            Dim mySqlCommand As New MySqlCommand(sql, conn)
            mySqlCommand.ExecuteNonQuery()
            Return True
        Catch ex As MySqlException
            Dim msg As String = ex.Message
            MessageBox.Show(msg)
            Return False
        End Try
    End Function

    Public Function MySQLConnect() As Boolean
        Dim ret As Boolean
        ' The connection string is the setting "countries" in App.config.
        ConnStr = Configuration.ConfigurationManager.ConnectionStrings("countries").ConnectionString
        Try
            ' An empty Database means the connection has not been opened yet. Once it is set,
            ' further calls leave conn untouched and return False.
            If conn.Database = "" Then
                conn.ConnectionString = ConnStr
                conn.Open()
                ret = True
            End If
        Catch ex As Exception
            ret = False
        End Try
        Return ret

    End Function

    Public Sub MySQLClose()
        conn.Close()
    End Sub
    Public Function ExeccuteMysqlQuery(sql As String) As DataTable
        Dim dt As New DataTable
        Dim cmd As New MySqlCommand(sql, conn)
        Dim data As MySqlDataReader = cmd.ExecuteReader()

        dt.Load(data)
        ' The reader is closed so that the shared connection can run its next command.
        data.Close()
        Return dt

    End Function

End Module
