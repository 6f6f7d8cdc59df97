<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' Drives Form1 as a user does: shows it, selects the tab, clicks the button and closes the message
' box the job ends in, handing back its text, or the file dialog the button opens. Maps and configs are written with CRLF lines.
Friend Module Driver
    Friend ReadOnly Dir As String = Fresh(Path.Combine(Path.GetTempPath(), "mpUtilitiesTests"))

    Private Function Fresh(ByVal folder As String) As String
        ' Starts Mono's timer scheduler now: the runner's Task.Delay at exit crashes Mono when it is
        ' the first timer of the process.
        Threading.Tasks.Task.Delay(1).Wait()
        If Directory.Exists(folder) Then Directory.Delete(folder, True)
        Directory.CreateDirectory(folder)
        Return folder
    End Function

    Friend Function NewForm() As mpUtilities.Form1
        Dim form As New mpUtilities.Form1
        form.Show()
        Return form
    End Function

    Friend Function Click(ByVal form As mpUtilities.Form1, ByVal tab As TabPage, ByVal button As Button) As String
        Dim text As String = Nothing
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   For Each f As Form In Application.OpenForms
                                       If f IsNot form Then
                                           Dim field = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                                           If field IsNot Nothing Then text = CStr(field.GetValue(f))
                                           f.Close()
                                           Exit For
                                       End If
                                   Next
                               End Sub
        form.TabControl1.SelectedTab = tab
        timer.Start()
        Try
            button.PerformClick()
        Finally
            timer.Dispose()
        End Try
        Return text
    End Function

    Friend Function Out(ByVal name As String) As String
        Return Path.Combine(Dir, name)
    End Function

    ' Writes text whose lines are split at "|", ending in a line break.
    Friend Function Write(ByVal name As String, ByVal text As String) As String
        File.WriteAllText(Out(name), text.Replace("|", vbCrLf) & vbCrLf)
        Return Out(name)
    End Function

    ' Writes a map: a header, then each block closed by [END] and a blank line.
    Friend Function Map(ByVal name As String, ByVal ParamArray blocks() As String) As String
        Dim text As String = "[IMG ID]|Name=Test|Levels=2|Level0=24|Level1=22|Zoom0=0|Zoom1=1|[END-IMG ID]|"
        For Each block In blocks
            text &= "|" & block & "|[END]|"
        Next
        Return Write(name, text)
    End Function

    Friend Function Read(ByVal file As String) As String
        Return System.IO.File.ReadAllText(file).Replace(vbCrLf, "|")
    End Function
End Module
