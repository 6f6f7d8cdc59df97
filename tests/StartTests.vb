''' <summary>
''' Checks the main form's start-up and shared behaviour. On opening, the form shows 13 tabs and the
''' version in its title, and it writes the type and translation configs beside the program after
''' they are deleted. The about button opens Form2 and the close button disposes the form. Browsing
''' for a .txt map fills each job's output boxes with names built from its base name. Every job
''' refuses to run on empty paths and writes no file.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub Form1OpensWithItsTabsVersionAndConfigs()
        ' Deleting both configs first makes the checks below see files the form wrote itself on
        ' opening.
        File.Delete("changetyp.cfg")
        File.Delete("perevod.cfg")
        Using form = NewForm()
            Assert.Equal(13, form.TabControl1.TabPages.Count)
            Assert.Equal(" mpUtilities v.1.0.0.0", form.Text)
            Assert.Contains("[DELROUTE]", Read("changetyp.cfg"))
            Assert.StartsWith("uaruLow=а,б,в", Read("perevod.cfg"))
            Assert.Equal(Application.StartupPath + "\changetyp.cfg", form.TextBox23.Text)
        End Using
    End Sub

    <Fact>
    Public Sub AboutButtonOpensForm2WithTheVersion()
        Using form = NewForm()
            form.Button4.PerformClick()
            Dim about = Application.OpenForms.OfType(Of mpUtilities.Form2)().Single()
            Assert.Equal(" mpUtilities v.1.0.0.0", about.Label1.Text)
            about.Button1.PerformClick()
            Assert.Empty(Application.OpenForms.OfType(Of mpUtilities.Form2)())
        End Using
    End Sub

    <Fact>
    Public Sub CloseButtonClosesTheProgram()
        ' No Using block here, because the close button must dispose the form itself.
        Dim form = NewForm()
        form.Button5.PerformClick()
        Assert.True(form.IsDisposed)
    End Sub

    <Fact>
    Public Sub OpeningATxtMapNamesEachOutputAfterItAndNotAsIt()
        Using form = NewForm()
            ' Each browse button takes this preset name and builds outputs from the base name map
            ' plus the job's suffix and extension, never reusing map.txt itself.
            form.OpenFileDialog1.FileName = Out("map.txt")
            Click(form, form.TabPage3, form.Button13)
            Assert.Equal(Out("map_ConvTYP.mp"), form.TextBox7.Text)
            Click(form, form.TabPage7, form.Button39)
            Assert.Equal(Out("map_LogLINE.txt"), form.TextBox26.Text)
            Click(form, form.TabPage10, form.Button46)
            Assert.Equal(Out("map_IndexADR.csv"), form.TextBox37.Text)
            Assert.Equal(Out("map_IndexADR.mp"), form.TextBox40.Text)
            Click(form, form.TabPage12, form.Button62)
            Assert.Equal(Out("map_CityLog.txt"), form.TextBox42.Text)
            Click(form, form.TabPage13, form.Button67)
            Assert.Equal(Out("map_DELNOD.txt"), form.TextBox46.Text)
        End Using
    End Sub

    <Fact>
    Public Sub EveryJobAsksForItsEmptyPathsAndWritesNothing()
        ' Counting the files in Dir before and after shows that none of the rejected jobs wrote
        ' anything.
        Dim before = Directory.GetFiles(Dir).Length
        Using form = NewForm()
            ' TextBox23 is emptied and CheckBox27 set, so the type jobs lack a path. TextBox1
            ' alone still leaves Button3 short of its log path.
            form.TextBox23.Text = ""
            form.CheckBox27.Checked = True
            form.TextBox1.Text = Out("none.mp")
            Assert.Equal("Укажите пути к файлам!", Click(form, form.TabPage1, form.Button3))
            Assert.Equal("Укажите пути к файлам!", Click(form, form.TabPage7, form.Button37))
            Assert.Equal("Укажите путь к файлу mp!", Click(form, form.TabPage8, form.Button42))
            Assert.Equal("Укажите путь к файлу mp!", Click(form, form.TabPage9, form.Button45))
            Assert.Equal("Укажите пути к файлам!", Click(form, form.TabPage13, form.Button65))
            Assert.Equal("Укажите пути к файлам!", Click(form, form.TabPage12, form.Button60))
            ' Filling the map path lets Button11 and Button69 get past it to their save-path and
            ' log-path checks.
            form.TextBox8.Text = Out("none.mp")
            Assert.Equal("Укажите путь для сохранения файла!", Click(form, form.TabPage3, form.Button11))
            Assert.Equal("Укажите путь к лог файлу!", Click(form, form.TabPage3, form.Button69))
            Assert.Equal("Укажите путь к файлу mp!", Click(form, form.TabPage2, form.Button6))
            Assert.Equal("Укажите все пути к файлам!", Click(form, form.TabPage4, form.Button22))
            Assert.Equal("Укажите пути к файлам!", Click(form, form.TabPage10, form.Button51))
            Assert.Equal("Укажите пути к файлам!", Click(form, form.TabPage11, form.Button52))
            Assert.Equal("Укажите путь к файлу gpx!", Click(form, form.TabPage5, form.Button15))
            Assert.Equal("Укажите все пути к файлам!", Click(form, form.TabPage6, form.Button30))
        End Using
        Assert.Equal(before, Directory.GetFiles(Dir).Length)
    End Sub
End Class
