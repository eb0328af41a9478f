Option Explicit On
Option Strict On
Imports MySql.Data.MySqlClient
Imports Microsoft.Win32
Imports System.Threading

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' True when the box holds a number; otherwise tells the user so and returns False.
    ''' </summary>
    Friend Function TextBoxIsNumewric(box As TextBox) As Boolean
        If IsNumeric(box.Text) Then Return True
        MessageBox.Show("The entry must be a number. Please try again.", "Entry Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Return False
    End Function

End Class
