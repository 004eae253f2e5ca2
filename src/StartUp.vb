' Lists and manages programs that Windows starts at sign-in. The sources are the all-users and
' current-user startup folders, the machine and user Run and RunOnce registry keys, and the
' AppInit_DLLs value. Selecting a tree node refills the ListView from the matching sources and
' tags each row in column 3 with a code that names its tree node and whether it is disabled;
' deleting and check-box toggling both act on that code. Disabling moves a file into a parallel
' folder or a value into a parallel key, and enabling moves it back, so the check box mirrors
' where the entry lives. The loaded flag keeps those moves from firing while rows are being
' filled.
Imports Microsoft.Win32

Public Class StartUp
    ''' <summary>
    ''' Base path shared by the Run and RunOnce keys below, under both LocalMachine and CurrentUser.
    ''' </summary>
    Dim s As String = "SOFTWARE\Microsoft\Windows\CurrentVersion"
    Public usf As String = Environment.GetFolderPath(Environment.SpecialFolder.Startup)
    ''' <summary>
    ''' The disabled folder is the startup path with Disable appended and no separator, so a folder
    ''' ending in \Startup keeps its disabled files in a sibling ending in \StartupDisable.
    ''' </summary>
    Dim usfd As String = usf & "Disable"
    ''' <summary>
    ''' The all-users startup folder, which Windows may keep outside the user-profile tree.
    ''' </summary>
    Public asf As String = Environment.GetFolderPath(Environment.SpecialFolder.CommonStartup)
    Dim asfd As String = asf & "Disable"
    ''' <summary>
    ''' CreateSubKey opens each key writable and creates it if absent, so the dash-suffixed keys
    ''' that hold disabled values exist once the form is constructed. Each enabled key is paired
    ''' with a key at the same path plus a dash.
    ''' </summary>
    Public ar As RegistryKey = Registry.LocalMachine.CreateSubKey(s & "\Run")
    Public ard As RegistryKey = Registry.LocalMachine.CreateSubKey(s & "\Run-")
    Public aro As RegistryKey = Registry.LocalMachine.CreateSubKey(s & "\RunOnce")
    Public arod As RegistryKey = Registry.LocalMachine.CreateSubKey(s & "\RunOnce-")
    Public ur As RegistryKey = Registry.CurrentUser.CreateSubKey(s & "\Run")
    Public urd As RegistryKey = Registry.CurrentUser.CreateSubKey(s & "\Run-")
    Public uro As RegistryKey = Registry.CurrentUser.CreateSubKey(s & "\RunOnce")
    Public urod As RegistryKey = Registry.CurrentUser.CreateSubKey(s & "\RunOnce-")
    ''' <summary>
    ''' Unlike the others, this key is opened rather than created, with write access so AppInit_DLLs
    ''' can be deleted or moved out of it.
    ''' </summary>
    Public aidkey As RegistryKey = Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Windows NT\CurrentVersion\Windows", True)
    Public aiddkey As RegistryKey = Registry.LocalMachine.CreateSubKey("SOFTWARE\Microsoft\Windows NT\CurrentVersion\Windows-")
    ''' <summary>
    ''' Shared by the list-filling methods, and also used as the loop variable when deleting.
    ''' </summary>
    Dim item As ListViewItem
    ''' <summary>
    ''' False while rows are being added, so LV_ItemChecked ignores the Checked values set during
    ''' filling.
    ''' </summary>
    Dim loaded As Boolean
    Dim aid As String
    Dim aidd As String
    Dim root As TreeNode
    ''' <summary>
    ''' Length of the root caption, used to cut the root and its separator off each node's FullPath
    ''' for column 2.
    ''' </summary>
    Dim rootlength As Integer
    Private Sub StartUp_Load(ByVal sender As System.Object, _
ByVal e As System.EventArgs) Handles MyBase.Load
        setprocessworkingsetsize()
        Icon = My.Resources.startup
        If language <> "Việt Nam" Then
            Try
                ' Any failure while reading the language file, including a missing file, is shown
                ' in a message box. Loading then goes on with whatever captions were set before
                ' the failure.
                loadlanguage()
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
        End If
        root = TV.Nodes.Item(0)
        rootlength = root.Text.Length
        ' Fills the list for the node selected when the form opens. The handler ignores its
        ' arguments, so Nothing is passed.
        TV_AfterSelect(Nothing, Nothing)
    End Sub
    Sub loadlanguage()
        Using sr As IO.StreamReader = IO.File.OpenText(currentdir & "\Language\" & language & ".txt")
            ' Skips to the section header, compared case-insensitively. If the file has no such
            ' header, ReadLine eventually returns Nothing and ToUpper throws, which the caller
            ' catches.
            Do While sr.ReadLine.ToUpper <> "[STARTUP]"
            Loop
            ' Discards the line right after the header.
            sr.ReadLine()
            ' The following lines are consumed strictly in order, one per caption, with {ENTER}
            ' turned into a line break. The section's line order must therefore match this array
            ' and then the AddStartup array.
            For Each ob As Object In {TV.Nodes(0), TV.Nodes(0).Nodes(0), TV.Nodes(0).Nodes(1), TV.Nodes(0).Nodes(0).Nodes(0), TV.Nodes(0).Nodes(0).Nodes(1)}
                ob.text = sr.ReadLine.Replace("{ENTER}", vbNewLine)
            Next
            ' The registry branch's two children reuse the captions of the folder branch's two
            ' children instead of reading lines of their own.
            TV.Nodes(0).Nodes(1).Nodes(0).Text = TV.Nodes(0).Nodes(0).Nodes(0).Text
            TV.Nodes(0).Nodes(1).Nodes(1).Text = TV.Nodes(0).Nodes(0).Nodes(1).Text
            Dim words() As String = loadgeneralword()
            With AddStartup
                For Each ob As Object In {AddStartup, .Lb, .GB, .RB1, .RB2, .RB3, .RB4}
                    ob.text = sr.ReadLine.Replace("{ENTER}", vbNewLine)
                Next
                .OFD.Filter = words(16)
                .Butok.Text = words(13)
                .Butsl.Text = words(12)
            End With
            ' Column 2 shows where an entry comes from, so it takes the AddStartup group box
            ' caption.
            LV.Columns(2).Text = AddStartup.GB.Text
            Butrefresh.Text = words(17)
            Butadd.Text = words(5)
            Butdel.Text = words(6)
            Butopendir.Text = words(12)
            Butrun.Text = words(10)
            LV.Columns(0).Text = words(0)
            LV.Columns(1).Text = words(18)
        End Using
    End Sub
    Private Sub TV_AfterSelect(ByVal sender As System.Object, _
    ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TV.AfterSelect
        ' Clears and refills the list from the sources under the selected node. Each If tests one
        ' node, so only the selected node's block runs, and within a block each enabled source is
        ' listed before its disabled partner. loaded is cleared first so that adding unchecked
        ' rows moves nothing, and it is set again before icons load.
        loaded = False
        LV.Items.Clear()
        If root.IsSelected Then
            lvaddstartupfolder(asf, "00")
            lvaddstartupfolder(usf, "01")
            lvaddstartupfolder(asfd, "00d")
            lvaddstartupfolder(usfd, "01d")
            lvaddregistry(ar, "100")
            lvaddregistry(ard, "100d")
            lvaddregistry(aro, "101")
            lvaddregistry(arod, "101d")
            lvaddappinitdlls()
            lvaddappinitdllsdisable()
            lvaddregistry(ur, "110")
            lvaddregistry(urd, "110d")
            lvaddregistry(uro, "111")
            lvaddregistry(urod, "111d")
        End If
        If root.Nodes(0).IsSelected Then
            lvaddstartupfolder(asf, "00")
            lvaddstartupfolder(usf, "01")
            lvaddstartupfolder(asfd, "00d")
            lvaddstartupfolder(usfd, "01d")
        End If
        If root.Nodes(0).Nodes(0).IsSelected Then
            lvaddstartupfolder(asf, "00")
            lvaddstartupfolder(asfd, "00d")
        End If
        If root.Nodes(0).Nodes(1).IsSelected Then
            lvaddstartupfolder(usf, "01")
            lvaddstartupfolder(usfd, "01d")
        End If
        If root.Nodes(1).IsSelected Then
            lvaddregistry(ar, "100")
            lvaddregistry(ard, "100d")
            lvaddregistry(aro, "101")
            lvaddregistry(arod, "101d")
            lvaddappinitdlls()
            lvaddappinitdllsdisable()
            lvaddregistry(ur, "110")
            lvaddregistry(urd, "110d")
            lvaddregistry(uro, "111")
            lvaddregistry(urod, "111d")
        End If
        If root.Nodes(1).Nodes(0).IsSelected Then
            lvaddregistry(ar, "100")
            lvaddregistry(ard, "100d")
            lvaddregistry(aro, "101")
            lvaddregistry(arod, "101d")
            lvaddappinitdlls()
            lvaddappinitdllsdisable()
        End If
        If root.Nodes(1).Nodes(1).IsSelected Then
            lvaddregistry(ur, "110")
            lvaddregistry(urd, "110d")
            lvaddregistry(uro, "111")
            lvaddregistry(urod, "111d")
        End If
        If root.Nodes(1).Nodes(0).Nodes(0).IsSelected Then
            lvaddregistry(ar, "100")
            lvaddregistry(ard, "100d")
        End If
        If root.Nodes(1).Nodes(0).Nodes(1).IsSelected Then
            lvaddregistry(aro, "101")
            lvaddregistry(arod, "101d")
        End If
        If root.Nodes(1).Nodes(0).Nodes(2).IsSelected Then
            lvaddappinitdlls()
            lvaddappinitdllsdisable()
        End If
        If root.Nodes(1).Nodes(1).Nodes(0).IsSelected Then
            lvaddregistry(ur, "110")
            lvaddregistry(urd, "110d")
        End If
        If root.Nodes(1).Nodes(1).Nodes(1).IsSelected Then
            lvaddregistry(uro, "111")
            lvaddregistry(urod, "111d")
        End If
        loaded = True
        loadicon()
    End Sub
    Sub loadicon()
        ' Icons are stored in IL under the row's name. Rows where Getpath gives an empty result,
        ' or whose icon cannot be extracted, are left without an image.
        For Each it As ListViewItem In LV.Items
            Dim fn As String = Getpath(it.SubItems(1).Text)
            If fn <> "" Then
                Try : IL.Images.Add(it.Text, Icon.ExtractAssociatedIcon(fn)) : it.ImageKey = it.Text
                Catch : End Try
            End If
        Next
    End Sub
    Private Sub lvaddstartupfolder(ByVal dir As String, ByVal kh As String)
        ' A missing folder, such as a disabled folder never created, adds nothing. desktop.ini is
        ' skipped in any letter case.
        If IO.Directory.Exists(dir) Then
            For Each f As String In My.Computer.FileSystem.GetFiles(dir)
                If IO.Path.GetFileName(f).ToLower <> "desktop.ini" Then
                    item = LV.Items.Add(IO.Path.GetFileName(f))
                    item.SubItems.Add(f)
                    ' The code's first two digits pick the tree node, because Asc(digit) - 48
                    ' turns the character into its index, so "01d" gives root.Nodes(0).Nodes(1).
                    ' Removing rootlength + 1 characters drops the root caption and the backslash,
                    ' leaving the path below the root.
                    item.SubItems.Add(root.Nodes(Asc(kh(0)) - 48).Nodes(Asc(kh(1)) - 48).FullPath.Substring(rootlength + 1))
                    item.SubItems.Add(kh)
                    ' Rows whose code ends in d come from a disabled location and start unchecked.
                    item.Checked = Not kh.EndsWith("d")
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' Adds one row per value name, with the value's data in column 1. The three code digits select
    ''' branch, child and leaf, so "101d" reaches root.Nodes(1).Nodes(0).Nodes(1), the same leaf as
    ''' "101".
    ''' </summary>
    Private Sub lvaddregistry(ByVal key As RegistryKey, ByVal kh As String)
        For Each v As String In key.GetValueNames
            item = LV.Items.Add(v)
            item.SubItems.Add(key.GetValue(v))
            item.SubItems.Add(root.Nodes(Asc(kh(0)) - 48).Nodes(Asc(kh(1)) - 48).Nodes(Asc(kh(2)) - 48).FullPath.Substring(rootlength + 1))
            item.SubItems.Add(kh)
            item.Checked = Not kh.EndsWith("d")
        Next
    End Sub
    Private Sub lvaddappinitdlls()
        ' AppInit_DLLs is a single value rather than a set of names, so at most one row is added,
        ' and only when the value is non-empty. Its code 102 points at leaf Nodes(2).
        Dim s As String = aidkey.GetValue("AppInit_DLLs", "")
        If s <> "" Then
            item = LV.Items.Add("AppInit_DLLs")
            item.SubItems.Add(s)
            item.SubItems.Add(root.Nodes(1).Nodes(0).Nodes(2).FullPath.Substring(rootlength + 1))
            item.SubItems.Add("102")
            item.Checked = True
        End If
    End Sub
    Private Sub lvaddappinitdllsdisable()
        ' Same as above for the copy kept in the dash-suffixed key, tagged 102d and unchecked.
        Dim s As String = aiddkey.GetValue("AppInit_DLLs", "")
        If s <> "" Then
            item = LV.Items.Add("AppInit_DLLs")
            item.SubItems.Add(s)
            item.SubItems.Add(root.Nodes(1).Nodes(0).Nodes(2).FullPath.Substring(rootlength + 1))
            item.SubItems.Add("102d")
            item.Checked = False
        End If
    End Sub
    Private Sub Butrun_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Butrun.Click
        If LV.SelectedItems.Count > 0 Then
            Dim s As String = LV.SelectedItems(0).SubItems(1).Text
            ' A startup-folder row's column 1 is a file, opened as the shell opens it. A registry
            ' row's is passed to Shell as a whole command line. Any failure to start it is ignored.
            Try : If LV.SelectedItems(0).SubItems(3).Text.StartsWith("0") Then Process.Start(s) Else Shell(s, AppWinStyle.NormalFocus)
            Catch : End Try
        End If
    End Sub
    Private Sub Butopendir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Butopendir.Click
        ' Opens a browser at the first selected row's path as resolved by Getpath.
        If LV.SelectedItems.Count > 0 Then browse(Getpath(LV.SelectedItems(0).SubItems(1).Text))
    End Sub
    Private Sub Butdel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Butdel.Click
        ' Each selected row is removed from its source according to its code, then from the list.
        ' Folder rows delete the file at the path in column 1. Registry rows delete the value
        ' named by the row text, and AppInit rows delete the fixed AppInit_DLLs value.
        For Each item In LV.SelectedItems
            Select Case item.SubItems(3).Text
                Case "00", "00d", "01", "01d"
                    My.Computer.FileSystem.DeleteFile(item.SubItems(1).Text)
                Case "100"
                    ar.DeleteValue(item.Text)
                Case "100d"
                    ard.DeleteValue(item.Text)
                Case "101"
                    aro.DeleteValue(item.Text)
                Case "101d"
                    arod.DeleteValue(item.Text)
                Case "102"
                    aidkey.DeleteValue("AppInit_DLLs")
                Case "102d"
                    aiddkey.DeleteValue("AppInit_DLLs")
                Case "110"
                    ur.DeleteValue(item.Text)
                Case "110d"
                    urd.DeleteValue(item.Text)
                Case "111"
                    uro.DeleteValue(item.Text)
                Case "111d"
                    urod.DeleteValue(item.Text)
            End Select
            item.Remove()
        Next
    End Sub
    Private Sub Butrefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Butrefresh.Click
        ' Rebuilds the list for the current node so that outside changes show up.
        TV_AfterSelect(Nothing, Nothing)
    End Sub
    Private Sub Butadd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Butadd.Click
        ' ShowDialog is modal, so the list is rebuilt only after the dialog closes, picking up
        ' anything it added.
        AddStartup.ShowDialog()
        TV_AfterSelect(Nothing, Nothing)
    End Sub
    Private Sub LV_ItemChecked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ItemCheckedEventArgs) Handles LV.ItemChecked
        ' Codes without "d" are enabled and codes with "d" are disabled. Checking moves an entry
        ' out of its disabled location, and unchecking moves it in. The code in column 3 is then
        ' updated so it matches the new location, and so is a moved file's path in column 1.
        If loaded Then
            Dim name As String = e.Item.Text
            If e.Item.Checked Then
                Select Case e.Item.SubItems(3).Text
                    Case "00d"
                        ' The file keeps its name while it moves into the enabled folder. Column 1
                        ' is updated so that later deletes and moves find it.
                        My.Computer.FileSystem.MoveFile(e.Item.SubItems(1).Text, asf & "\" & name)
                        e.Item.SubItems(1).Text = asf & "\" & name
                    Case "01d"
                        My.Computer.FileSystem.MoveFile(e.Item.SubItems(1).Text, usf & "\" & name)
                        e.Item.SubItems(1).Text = usf & "\" & name
                    Case "100d"
                        ' For registry rows, doikey moves the value between the paired keys.
                        ' Column 1 holds the data, which does not change.
                        doikey(ard, ar, name)
                    Case "101d"
                        doikey(arod, aro, name)
                    Case "102d"
                        doikey(aiddkey, aidkey, name)
                    Case "110d"
                        doikey(urd, ur, name)
                    Case "111d"
                        doikey(urod, uro, name)
                End Select
                ' Removing d turns for example "110d" into "110", so the code again names the
                ' enabled source.
                e.Item.SubItems(3).Text = e.Item.SubItems(3).Text.Replace("d", "")
            Else
                Select Case e.Item.SubItems(3).Text
                    Case "00"
                        ' The file moves into the disabled sibling folder under the same name.
                        My.Computer.FileSystem.MoveFile(e.Item.SubItems(1).Text, asfd & "\" & name)
                        e.Item.SubItems(1).Text = asfd & "\" & name
                    Case "01"
                        My.Computer.FileSystem.MoveFile(e.Item.SubItems(1).Text, usfd & "\" & name)
                        e.Item.SubItems(1).Text = usfd & "\" & name
                    Case "100"
                        doikey(ar, ard, name)
                    Case "101"
                        doikey(aro, arod, name)
                    Case "102"
                        doikey(aidkey, aiddkey, name)
                    Case "110"
                        doikey(ur, urd, name)
                    Case "111"
                        doikey(uro, urod, name)
                End Select
                ' Appending d turns for example "101" into "101d", matching the Case labels used
                ' when the row is checked again.
                e.Item.SubItems(3).Text &= "d"
            End If
        End If
    End Sub
    Sub doikey(ByVal key1 As RegistryKey, ByVal key2 As RegistryKey, ByVal name As String)
        ' Moves a value from key1 to key2 under the same name by reading, deleting, then writing.
        ' The data is held in a String, so it is written back as a string value whatever its
        ' stored type was.
        Dim s As String = key1.GetValue(name)
        key1.DeleteValue(name)
        key2.SetValue(name, s)
    End Sub
    Private Sub LV_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LV.SelectedIndexChanged
        If LV.SelectedItems.Count > 0 Then
            ' Shows the icon and version fields of the first selected row's file. If Getpath's
            ' result is not an existing file, the picture and text are cleared.
            Dim fn As String = Getpath(LV.SelectedItems(0).SubItems(1).Text)
            If IO.File.Exists(fn) Then
                PB.Image = Icon.ExtractAssociatedIcon(fn).ToBitmap
                TB.Clear()
                Dim fvi As FileVersionInfo = FileVersionInfo.GetVersionInfo(fn)
                TB.AppendText("Product Name : " & fvi.ProductName & xd)
                TB.AppendText("Product Version : " & fvi.ProductVersion & xd)
                TB.AppendText("Company Name : " & fvi.CompanyName & xd)
                TB.AppendText("File Description : " & fvi.FileDescription & xd)
                TB.AppendText("Legal Copyright : " & fvi.LegalCopyright & xd)
            Else
                PB.Image = Nothing
                TB.Clear()
            End If
        Else
            PB.Image = Nothing
            TB.Clear()
        End If
    End Sub
End Class
