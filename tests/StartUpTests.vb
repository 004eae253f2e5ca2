Imports Microsoft.Win32
Imports StartUpManager

' The jobs of the main window and the Add dialog, run through the forms as the program joins them.
' Every registry value and file that a test makes starts with "sutest" and is removed afterwards.
Public Class StartUpTests
    Implements IDisposable

    ''' <summary>
    ''' Prefix for every registry value name and file the tests create. Dispose deletes only user
    ''' Run values that start with it, so a test value named without it would stay in the registry.
    ''' </summary>
    Const pre As String = "sutest"
    ''' <summary>
    ''' Scratch folder under the temp directory. New creates it and Dispose deletes it recursively,
    ''' together with every file newfile wrote there.
    ''' </summary>
    Dim dir As String = IO.Path.Combine(IO.Path.GetTempPath, pre)
    ''' <summary>
    ''' xUnit builds a new instance for each Fact, so each test gets its own main window and scratch
    ''' folder.
    ''' </summary>
    Dim f As New StartUp

    Public Sub New()
        IO.Directory.CreateDirectory(dir)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        f.Close()
        ' Sweeps both ur and urd, because enabling and disabling move values between them. A test
        ' value could be left in either key.
        For Each key As RegistryKey In {f.ur, f.urd}
            For Each v As String In key.GetValueNames
                ' GetValueNames returns an array, so deleting values inside this loop does not
                ' disturb the iteration.
                If v.StartsWith(pre) Then key.DeleteValue(v)
            Next
        Next
        IO.Directory.Delete(dir, True)
    End Sub

    ' Shows the main window and selects Registry > Của riêng bạn > Run.
    Sub showuserrun()
        f.Show()
        ' Selecting the node is what fills LV. Values must exist before this call to appear, and
        ' the refresh test depends on later values staying out.
        f.TV.SelectedNode = f.TV.Nodes(0).Nodes(1).Nodes(1).Nodes(0)
    End Sub

    Function rows(ByVal name As String) As ListViewItem()
        ' Matches on the name column only. Single then fails when a name is missing or listed
        ' twice, and Assert.Empty on the result proves that a row is absent.
        Return f.LV.Items.Cast(Of ListViewItem).Where(Function(i) i.Text = name).ToArray
    End Function

    Function newfile(ByVal name As String) As String
        Dim fn As String = IO.Path.Combine(dir, name)
        ' The content is irrelevant; the tests only need the file to exist.
        IO.File.WriteAllText(fn, "")
        Return fn
    End Function

    Sub waitfor(ByVal done As Func(Of Boolean))
        ' Polls up to 100 times with 100 ms sleeps, about ten seconds. On timeout it returns
        ' quietly and leaves the next Assert to report the failure.
        For i As Integer = 1 To 100
            If done() Then Return
            Threading.Thread.Sleep(100)
        Next
    End Sub

    <Fact>
    Sub Start_ShowsTheIconAndVietnameseLabels()
        f.Show()
        ' Compares the size and one pixel rather than the Icon objects, since two separately
        ' loaded icons are different objects.
        Dim icon As Drawing.Bitmap = Global.StartUpManager.My.Resources.startup.ToBitmap
        Assert.Equal(icon.Size, f.Icon.Size)
        Assert.Equal(icon.GetPixel(8, 8), f.Icon.ToBitmap.GetPixel(8, 8))
        Assert.Equal("Tất cả", f.TV.Nodes(0).Text)
        Assert.Equal("Làm tươi", f.Butrefresh.Text)
    End Sub

    <Fact>
    Sub List_ShowsEnabledCheckedAndDisabledUncheckedWithTheirType()
        f.ur.SetValue(pre & "on", "on.exe")
        f.urd.SetValue(pre & "off", "off.exe")
        showuserrun()
        Assert.True(rows(pre & "on").Single.Checked)
        Assert.False(rows(pre & "off").Single.Checked)
        ' SubItems(2) is the startup type column, which the English test shows under the "Startup
        ' type" heading.
        Assert.Equal("Registry\Của riêng bạn\Run", rows(pre & "off").Single.SubItems(2).Text)
        f.aidkey.SetValue("AppInit_DLLs", pre & ".dll")
        Try
            ' Selecting another node replaces the whole list, so the Run row must be gone.
            f.TV.SelectedNode = f.TV.Nodes(0).Nodes(1).Nodes(0).Nodes(2)
            Assert.Equal(pre & ".dll", rows("AppInit_DLLs").Single.SubItems(1).Text)
            Assert.Empty(rows(pre & "on"))
        Finally
            f.aidkey.DeleteValue("AppInit_DLLs")
        End Try
    End Sub

    <Fact>
    Sub Details_FillsForAnExistingFileAndClearsOtherwise()
        ' The value starts with a quote, so Getpath returns the part between the first two quotes:
        ' the program's own assembly, which exists and carries a product name.
        f.ur.SetValue(pre & "file", """" & GetType(StartUp).Assembly.Location & """ -x")
        ' Getpath trims this at spaces. "…none.exe -x" becomes "…none.exe", which does not exist,
        ' and trimming goes on until no space is left and "" comes back, which clears the details.
        f.ur.SetValue(pre & "none", IO.Path.Combine(dir, "none.exe") & " -x")
        showuserrun()
        rows(pre & "file").Single.Selected = True
        Assert.Contains("Product Name : StartUpManager", f.TB.Text)
        Assert.NotNull(f.PB.Image)
        rows(pre & "none").Single.Selected = True
        Assert.Equal("", f.TB.Text)
        Assert.Null(f.PB.Image)
    End Sub

    <Fact>
    Sub EnableDisable_MovesARunValueAndAStartupFileAndBack()
        f.ur.SetValue(pre & "run", "a.exe")
        showuserrun()
        ' Unchecking the row is enough to move the value; no button is pressed.
        rows(pre & "run").Single.Checked = False
        Assert.Null(f.ur.GetValue(pre & "run"))
        Assert.Equal("a.exe", f.urd.GetValue(pre & "run"))
        rows(pre & "run").Single.Checked = True
        Assert.Equal("a.exe", f.ur.GetValue(pre & "run"))
        Assert.Null(f.urd.GetValue(pre & "run"))

        ' Startup\Disable is built from Mono's empty startup folder: the folder Disable here.
        f.usf = dir
        Dim fn As String = newfile(pre & ".exe")
        ' A relative path, resolved against the current directory, matching where the disabled
        ' folder is made.
        Dim disabled As String = IO.Path.Combine("Disable", pre & ".exe")
        f.TV.SelectedNode = f.TV.Nodes(0).Nodes(0).Nodes(1)
        Try
            rows(pre & ".exe").Single.Checked = False
            Assert.True(IO.File.Exists(disabled))
            Assert.False(IO.File.Exists(fn))
            rows(pre & ".exe").Single.Checked = True
            Assert.True(IO.File.Exists(fn))
            Assert.False(IO.File.Exists(disabled))
        Finally
            If IO.File.Exists(disabled) Then IO.File.Delete(disabled)
            ' Non-recursive delete, so the folder must be empty. That holds once the file has
            ' moved back or has been removed just above.
            IO.Directory.Delete("Disable")
        End Try
    End Sub

    <Fact>
    Sub Delete_RemovesTheValueAndItsRow()
        f.ur.SetValue(pre & "del", "a.exe")
        showuserrun()
        rows(pre & "del").Single.Selected = True
        f.Butdel.PerformClick()
        Assert.Null(f.ur.GetValue(pre & "del"))
        Assert.Empty(rows(pre & "del"))
    End Sub

    <Fact>
    Sub Run_StartsTheCommandLine()
        Dim ran As String = IO.Path.Combine(dir, "ran")
        ' touch creates the file, so its appearing proves the command line was started.
        f.ur.SetValue(pre & "run", "touch " & ran)
        showuserrun()
        rows(pre & "run").Single.Selected = True
        f.Butrun.PerformClick()
        waitfor(Function() IO.File.Exists(ran))
        Assert.True(IO.File.Exists(ran))
    End Sub

    <Fact>
    Sub Browse_ShowsTheFileInTheFileManager()
        Dim fn As String = newfile(pre & ".exe")
        ' Quoted so that Getpath takes the path and ignores the "/min" argument.
        f.ur.SetValue(pre & "browse", """" & fn & """ /min")
        showuserrun()
        rows(pre & "browse").Single.Selected = True
        Try
            f.Butopendir.PerformClick()
            waitfor(Function() IO.File.Exists("explorer.log"))
            Assert.Contains("/select," & fn, IO.File.ReadAllText("explorer.log"))
        Finally
            IO.File.Delete("explorer.log")
        End Try
    End Sub

    <Fact>
    Sub Refresh_ListsAValueAddedAfterLoading()
        showuserrun()
        f.ur.SetValue(pre & "new", "a.exe")
        ' The list is not updated by itself; the value shows only after the refresh.
        Assert.Empty(rows(pre & "new"))
        f.Butrefresh.PerformClick()
        Assert.True(rows(pre & "new").Single.Checked)
    End Sub

    <Fact>
    Sub Getpath_FindsTheFileThatACommandLineStarts()
        Dim fn As String = newfile("a b.exe")
        Assert.Equal("C:\x y.exe", Getpath("""C:\x y.exe"" -x"))
        Assert.Equal(fn, Getpath(fn & " -x -y"))
        Assert.Equal("", Getpath(IO.Path.Combine(dir, "none.exe") & " -x"))
    End Sub

    <Fact>
    Sub Add_PutsTheQuotedPathInTheUsersRunAndTheListShowsIt()
        Dim fn As String = newfile(pre & "add.exe")
        Dim count As Integer = f.ur.ValueCount
        Dim dialog As AddStartup = Global.StartUpManager.My.MyProject.Forms.AddStartup
        dialog.Show()
        dialog.RB4.Checked = True
        ' TB is still empty, so the dialog writes nothing and just closes, and the value count
        ' must not change.
        dialog.Butok.PerformClick()
        Assert.Equal(count, f.ur.ValueCount)

        ' The first dialog was closed, so reading the default instance again gives a fresh form
        ' with an empty TB.
        dialog = Global.StartUpManager.My.MyProject.Forms.AddStartup
        dialog.Show()
        dialog.TB.Text = fn
        dialog.RB4.Checked = True
        dialog.Butok.PerformClick()
        ' The value is named after the file without its extension, "sutestadd", and holds the path
        ' in quotes.
        Assert.Equal("""" & fn & """", f.ur.GetValue(pre & "add"))
        showuserrun()
        f.Butrefresh.PerformClick()
        Assert.True(rows(pre & "add").Single.Checked)
    End Sub

    <Fact>
    Sub Language_TakesTheLabelsFromTheLanguageFile()
        ' Set before Show, because the labels are read from the file when the window loads.
        language = "English"
        Try
            f.Show()
            Assert.Equal("All", f.TV.Nodes(0).Text)
            Assert.Equal("Yours", f.TV.Nodes(0).Nodes(1).Nodes(1).Text)
            Assert.Equal("Refresh", f.Butrefresh.Text)
            Assert.Equal("Path", f.LV.Columns(1).Text)
            Assert.Equal("Startup type", f.LV.Columns(2).Text)
            Dim dialog As AddStartup = Global.StartUpManager.My.MyProject.Forms.AddStartup
            Assert.Equal("Add startup", dialog.Text)
            Assert.Equal("Registry\Yours\Run", dialog.RB4.Text)
            Assert.Equal("Programs|*.exe|All files|*.*", dialog.OFD.Filter)
        Finally
            language = "Việt Nam"
            ' Drops the English dialog so that later tests build one with the Vietnamese labels.
            Global.StartUpManager.My.MyProject.Forms.AddStartup = Nothing
        End Try
    End Sub

    <Fact>
    Sub Language_AFileWithoutItsStartupHeaderThrows()
        Dim fn As String = IO.Path.Combine(currentdir, "Language", pre & ".txt")
        ' The file has a GENERAL section and no other header. A header search through
        ' ReadLine.ToUpper, like the loop in loadgeneralword, reaches the end of the file and
        ' calls ToUpper on Nothing.
        IO.File.WriteAllText(fn, "[GENERAL]" & vbLf & "Name" & vbLf)
        language = pre
        Try
            Assert.Throws(Of NullReferenceException)(Sub() f.loadlanguage())
            ' The failed load must leave the window's default labels in place.
            Assert.Equal("Tất cả", f.TV.Nodes(0).Text)
        Finally
            language = "Việt Nam"
            IO.File.Delete(fn)
        End Try
    End Sub
End Class
