Imports AntCalc

<Assembly: Xunit.CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives Form1 as a user would: the form shown as the program shows it, and message boxes
''' closed as they open.
''' </summary>
Friend Module FormHelpers

    ''' <summary>
    ''' Shows a new Form1 on its tab number tab (1 to 17), as a user who picked that tab sees it.
    ''' </summary>
    Function ShowForm(Optional tab As Integer = 1) As Form1
        Dim f As New Form1
        f.Show()
        f.TabControl1.SelectedIndex = tab - 1
        Application.DoEvents()
        Return f
    End Function

    ''' <summary>
    ''' Runs act, closing each message box that it opens; returns their captions.
    ''' </summary>
    Function CloseMessageBoxes(act As Action) As List(Of String)
        Dim captions As New List(Of String)
        Using t As New Timer With {.Interval = 100}
            AddHandler t.Tick, Sub()
                                   For Each box As Form In Application.OpenForms.Cast(Of Form).Where(Function(o) o.GetType.Name = "MessageBoxForm").ToList
                                       captions.Add(box.Text)
                                       box.Close()
                                   Next
                               End Sub
            t.Start()
            act()
        End Using
        Return captions
    End Function

    ''' <summary>
    ''' Today's sunrise, solar noon and sunset at a place, as Form1 shows them.
    ''' </summary>
    Function TodaysSunTimes(lat As Double, lon As Double) As String()
        Dim sunrise, noon, sunset As Date
        Call New SunriseAndSunset().CalculateSolarTimes(lat, lon, Date.Today.AddSeconds(1), sunrise, noon, sunset)
        Return {sunrise, noon, sunset}.Select(Function(t) t.ToString("MM/dd/yyyy HH:mm") & " UTC").ToArray
    End Function

    ''' <summary>
    ''' Types each value into its box, in order.
    ''' </summary>
    Sub TypeInto(boxes As TextBox(), ParamArray values As String())
        For i = 0 To boxes.Length - 1
            boxes(i).Text = values(i)
        Next
    End Sub

End Module
