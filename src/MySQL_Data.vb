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
            MessageBox.Show(ex.Message)
            Return False
        End Try
    End Function

    Public Function MySQLConnect() As Boolean
        Dim ret As Boolean
        ' The connection string is the setting "countries" in App.config.
        ConnStr = Configuration.ConfigurationManager.ConnectionStrings("countries").ConnectionString
        Try
            ' A connection that is not open (never opened, closed, or a failed attempt) is opened.
            ' An open one is left untouched and the call returns False.
            If conn.State <> ConnectionState.Open Then
                conn.ConnectionString = ConnStr
                conn.Open()
                ret = True
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            ret = False
        End Try
        Return ret

    End Function

    Public Sub MySQLClose()
        conn.Close()
    End Sub
    Public Function ExecuteMysqlQuery(sql As String) As DataTable
        Dim dt As New DataTable
        Dim cmd As New MySqlCommand(sql, conn)
        Dim data As MySqlDataReader = cmd.ExecuteReader()

        Try
            dt.Load(data)
        Finally
            ' The reader is closed, even when loading fails, so that the shared connection can run
            ' its next command.
            data.Close()
        End Try
        Return dt

    End Function

End Module
