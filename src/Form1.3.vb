Option Explicit On
Option Strict On
Imports MySql.Data.MySqlClient
Imports Microsoft.Win32
Imports System.Threading

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

End Class
