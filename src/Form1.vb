' Declares the private working state and the control references for a tabbed Windows Forms window.
' Plain Dim fields hold values that several handlers share: numeric factors, label text, print
' text, two LatLong positions, country and region codes, and flags. The Friend WithEvents fields
' hold the menus, tabs, inputs, outputs and timer, so handlers elsewhere in the class can bind to
' their events with Handles clauses. The imports let registry, ClickOnce deployment, printing,
' MySQL client and MaidenheadLocator members be used without qualification.
Imports Microsoft.Win32
Imports System.Deployment.Application
Imports AntCalc.MaidenheadLocator
Imports System.Drawing.Printing
Imports MySql.Data.MySqlClient
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Class-level Dim fields are Private and start at their type's default, so WaveLength and UofM
    ''' read 0 and lblWaveLength reads Nothing until some handler assigns them.
    ''' </summary>
    Dim WaveLength As Integer
    Dim lblWaveLength As String
    Dim UofM As Double
    Dim lblUofM As String
    ''' <summary>
    ''' Both this flag and isMysqlAlive read False until code sets them, so any test on them takes
    ''' the False branch until then.
    ''' </summary>
    Dim appEnabled As Boolean
    ''' <summary>
    ''' As a field rather than a local, this text keeps its value between separate event handler
    ''' calls.
    ''' </summary>
    Dim StringToPrint As String
    ''' <summary>
    ''' These Doubles start at 0.0, and Double division by zero does not throw, so dividing by one
    ''' of them before it is set gives Infinity or NaN instead of an error.
    ''' </summary>
    Dim VelocityFactor As Double
    Dim Dielectric As Double
    Dim BoardDielectric As Double
    Dim c_di As Double
    Dim rh_d As Double
    Dim rh_h As Double
    Dim isMysqlAlive As Boolean
    ''' <summary>
    ''' The list is Nothing until a New List is assigned, so calling Add or Count on it first raises
    ''' NullReferenceException.
    ''' </summary>
    Dim CountryList As List(Of String)
    ''' <summary>
    ''' This is pi/180, so 90 degrees times DEG2RAD gives about 1.5708 radians, and 1.5708 times
    ''' RAD2DEG returns about 90.
    ''' </summary>
    Const DEG2RAD As Double = 0.017453292519943295
    Const RAD2DEG As Double = 57.29577951308232
    Dim CountryCode As String
    Dim RegionCode As String
    Dim googlemap As String
    Dim station As LatLong
    Dim mystation As LatLong
    ''' <summary>
    ''' Typed as Object, so member access on it is late-bound: it compiles only with Option Strict
    ''' Off, and a missing member shows up only at run time.
    ''' </summary>
    Dim MapType As Object
    ''' <summary>
    ''' The array is Nothing until assigned or ReDim'd, so reading Length or calling UBound on it
    ''' before then fails.
    ''' </summary>
    Dim Maps() As String

    ''' <summary>
    ''' Holds the form's non-control components so that they can be disposed together with the form.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declaring a control WithEvents makes its events available to Handles clauses, and assigning
    ''' a new instance to the field moves those handlers onto the new object.
    ''' </summary>
    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents FileToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents StatusStrip1 As StatusStrip
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents TabPage2 As TabPage
    Friend WithEvents GroupBox2 As GroupBox
    ''' <summary>
    ''' RadioButtons placed in the same GroupBox form one group: with AutoCheck on, checking one
    ''' clears the others in that box only, not in other boxes.
    ''' </summary>
    Friend WithEvents RadioButton8 As RadioButton
    Friend WithEvents RadioButton7 As RadioButton
    Friend WithEvents RadioButton6 As RadioButton
    Friend WithEvents RadioButton5 As RadioButton
    Friend WithEvents RadioButton4 As RadioButton
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents RadioButton3 As RadioButton
    Friend WithEvents RadioButton2 As RadioButton
    Friend WithEvents RadioButton1 As RadioButton
    Friend WithEvents Label1 As Label
    Friend WithEvents Button2 As Button
    Friend WithEvents Button1 As Button
    ''' <summary>
    ''' The WithEvents print document lets a handler bind to events such as PrintPage by Handles.
    ''' </summary>
    Friend WithEvents prnDoc As Printing.PrintDocument
    ''' <summary>
    ''' Although named like a TextBox, this field is a RichTextBox, so code that uses it gets the
    ''' rich-text members.
    ''' </summary>
    Friend WithEvents TextBox1 As RichTextBox
    Friend WithEvents Button5 As Button
    Friend WithEvents Button4 As Button
    Friend WithEvents Button3 As Button
    Friend WithEvents RichTextBox1 As RichTextBox
    Friend WithEvents TextBox4 As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents TextBox3 As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents TextBox2 As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents GroupBox4 As GroupBox
    Friend WithEvents RadioButton21 As RadioButton
    Friend WithEvents RadioButton20 As RadioButton
    Friend WithEvents RadioButton19 As RadioButton
    Friend WithEvents RadioButton18 As RadioButton
    Friend WithEvents RadioButton17 As RadioButton
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents RadioButton16 As RadioButton
    Friend WithEvents RadioButton15 As RadioButton
    Friend WithEvents RadioButton14 As RadioButton
    Friend WithEvents RadioButton13 As RadioButton
    Friend WithEvents RadioButton12 As RadioButton
    Friend WithEvents RadioButton11 As RadioButton
    Friend WithEvents RadioButton10 As RadioButton
    Friend WithEvents RadioButton9 As RadioButton
    Friend WithEvents TabPage3 As TabPage
    Friend WithEvents GroupBox5 As GroupBox
    ''' <summary>
    ''' A TextBox exposes only its Text string, so each of these inputs must be parsed to a number
    ''' before any arithmetic, and empty or non-numeric text has to be handled at that point.
    ''' </summary>
    Friend WithEvents txtTLM_vf As TextBox
    Friend WithEvents lblVF As Label
    Friend WithEvents RadioButton26 As RadioButton
    Friend WithEvents RadioButton25 As RadioButton
    Friend WithEvents RadioButton24 As RadioButton
    Friend WithEvents RadioButton23 As RadioButton
    Friend WithEvents RadioButton22 As RadioButton
    Friend WithEvents Label11 As Label
    Friend WithEvents txtTLM_freq As TextBox
    Friend WithEvents Label10 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents txtTLM_z1 As TextBox
    Friend WithEvents txtTLM_zo As TextBox
    Friend WithEvents txtTLM_zx As TextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents txtTLM_rl As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Button6 As Button
    Friend WithEvents GroupBox6 As GroupBox
    Friend WithEvents lblTLM_l2deg As Label
    Friend WithEvents lblTLM_l1deg As Label
    Friend WithEvents Label18 As Label
    Friend WithEvents Label17 As Label
    Friend WithEvents lblTLM_l2ft As Label
    Friend WithEvents lblTLM_l1ft As Label
    Friend WithEvents Label14 As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents lblTLM_freq As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents GroupBox7 As GroupBox
    Friend WithEvents Label15 As Label
    Friend WithEvents TabPage4 As TabPage
    Friend WithEvents GroupBox9 As GroupBox
    Friend WithEvents TextBox6 As TextBox
    Friend WithEvents Label20 As Label
    Friend WithEvents TextBox5 As TextBox
    Friend WithEvents Label19 As Label
    Friend WithEvents GroupBox8 As GroupBox
    Friend WithEvents RadioButton30 As RadioButton
    Friend WithEvents RadioButton29 As RadioButton
    Friend WithEvents RadioButton28 As RadioButton
    Friend WithEvents RadioButton27 As RadioButton
    Friend WithEvents Label16 As Label
    Friend WithEvents TabPage5 As TabPage
    Friend WithEvents TabPage6 As TabPage
    Friend WithEvents TabPage7 As TabPage
    Friend WithEvents TabPage8 As TabPage
    Friend WithEvents TabPage9 As TabPage
    Friend WithEvents TabPage10 As TabPage
    Friend WithEvents TabPage11 As TabPage
    Friend WithEvents TabPage12 As TabPage
    Friend WithEvents TabPage13 As TabPage
    Friend WithEvents TabPage14 As TabPage
    Friend WithEvents TabPage15 As TabPage
    Friend WithEvents TabPage16 As TabPage
    Friend WithEvents lblSWR As Label
    Friend WithEvents Button7 As Button
    Friend WithEvents Button8 As Button
    Friend WithEvents Label25 As Label
    Friend WithEvents Label24 As Label
    Friend WithEvents txtPI_q As TextBox
    Friend WithEvents txtTC_c As TextBox
    Friend WithEvents txtTC_f As TextBox
    Friend WithEvents lblTC_l As Label
    Friend WithEvents lblTC_c As Label
    Friend WithEvents lblTC_f As Label
    Friend WithEvents GroupBox17 As GroupBox
    ''' <summary>
    ''' These five buttons share GroupBox17 by their name order only; which of them are actually
    ''' exclusive depends on the container each is placed in.
    ''' </summary>
    Friend WithEvents rbxc As RadioButton
    Friend WithEvents rbxl As RadioButton
    Friend WithEvents rbCap As RadioButton
    Friend WithEvents rbInd As RadioButton
    Friend WithEvents rbRes As RadioButton
    Friend WithEvents lblTC_msg As Label
    ''' <summary>
    ''' ToolStripStatusLabel items live inside StatusStrip1 rather than directly on the form, so
    ''' they are set through their Text property like other strip items.
    ''' </summary>
    Friend WithEvents lblDate As ToolStripStatusLabel
    Friend WithEvents lblTime As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel3 As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel4 As ToolStripStatusLabel
    Friend WithEvents Timer1 As Timer
    Friend WithEvents TabPage17 As TabPage
    Friend WithEvents gbMiscUser As GroupBox
    Friend WithEvents Label138 As Label
    Friend WithEvents Label137 As Label
    Friend WithEvents lblSunSet As Label
    Friend WithEvents lblSunrise As Label
    Friend WithEvents Button23 As Button
    Friend WithEvents Label133 As Label
    Friend WithEvents Label132 As Label
    Friend WithEvents txtSun_Longitude As TextBox
    Friend WithEvents txtSun_Latitude As TextBox
    Friend WithEvents lblSolarNoon As Label
    Friend WithEvents Label135 As Label
    Friend WithEvents gbMiscLocation As GroupBox
    Friend WithEvents cboMiscCountry As ComboBox
    Friend WithEvents Label139 As Label
    Friend WithEvents Label136 As Label
    Friend WithEvents Label131 As Label
    Friend WithEvents cboMiscCity As ComboBox
    Friend WithEvents cboMiscState As ComboBox
    Friend WithEvents gbMiscOutput As GroupBox
    Friend WithEvents lblSunCity As Label
    Friend WithEvents lblSunGeo As Label
    Friend WithEvents lblSunSunrise As Label
    Friend WithEvents lblSunDistance As Label
    ''' <summary>
    ''' The embedded browser control holds whatever page or HTML string is loaded into it.
    ''' </summary>
    Friend WithEvents WebBrowser1 As WebBrowser
    Friend WithEvents Panel1 As Panel
    Friend WithEvents VScrollBar1 As VScrollBar
    Friend WithEvents GroupBox19 As GroupBox
    ''' <summary>
    ''' The last radio group follows the same rule: only buttons that share one container clear each
    ''' other when checked.
    ''' </summary>
    Friend WithEvents RadioButton61 As RadioButton
    Friend WithEvents RadioButton60 As RadioButton
    Friend WithEvents RadioButton59 As RadioButton
    Friend WithEvents RadioButton58 As RadioButton
End Class
