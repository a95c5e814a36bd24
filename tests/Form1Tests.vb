''' <summary>
''' Drives Form1 as a user would: menu items, buttons and dropped files, with a WinForms Timer that
''' answers each modal message box or dialog. Each test works in a fresh temporary folder.
''' </summary>
Public Class Form1Tests
    Implements IDisposable

    ''' <summary>
    ''' These are the patterns Form1 lists when no saved config exists; the constructor deletes that
    ''' file so each test starts from these six.
    ''' </summary>
    Private Shared ReadOnly Defaults As String() = {"*.txt", "*.htm", "*.html", "*.php", "*.asp", "*.nfo"}
    ''' <summary>
    ''' Each test instance gets its own GUID-named folder, so tests share no files; Dispose deletes
    ''' it with everything a test wrote.
    ''' </summary>
    Private ReadOnly folder As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
    ' My.Application.Info keeps the assembly that first asks, so the test leaves the asking to Form1.
    Private ReadOnly cfg As String = Path.Combine(Path.GetDirectoryName(GetType(Form1).Assembly.Location), "Extensions.cfg")
    ''' <summary>
    ''' Every form a test opens is recorded here so that Dispose can dispose it even when an
    ''' assertion failed midway.
    ''' </summary>
    Private ReadOnly forms As New List(Of Form)

    ''' <summary>Form1 with files dropped on it, as a file manager would drop them.</summary>
    Private Class DropForm
        Inherits Form1

        Public Sub Drop(ParamArray paths As String())
            ' Calling the protected OnDragDrop runs the form's drop handling at once with no real
            ' drag; the DataObject carries the paths in FileDrop format.
            OnDragDrop(New DragEventArgs(New DataObject(DataFormats.FileDrop, paths), 0, 0, 0, DragDropEffects.All, DragDropEffects.All))
        End Sub
    End Class

    Public Sub New()
        Directory.CreateDirectory(folder)
        ' A config left by an earlier test's Exit would change the starting patterns. File.Delete
        ' does nothing when the file is absent.
        File.Delete(cfg)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f As Form In forms
            f.Dispose()
        Next
        ' The recursive delete also removes backup files and subfolders a test created.
        Directory.Delete(folder, True)
    End Sub

    Private Function Open() As DropForm
        Dim f As New DropForm
        forms.Add(f)
        ' Show does not wait, so the test thread keeps running and can click the form's controls;
        ' the form's Load runs on this first Show.
        f.Show()
        Return f
    End Function

    Private Function Make(name As String, Optional text As String = "") As String
        Dim p As String = Path.Combine(folder, name)
        Directory.CreateDirectory(Path.GetDirectoryName(p))
        File.WriteAllText(p, text)
        Return p
    End Function

    ''' <summary>
    ''' Runs click while a Timer hands each modal form that opens to respond, or else closes it, and
    ''' returns the captions of the forms it answered.
    ''' </summary>
    Private Shared Function Answer(click As Action, Optional respond As Action(Of Form) = Nothing) As List(Of String)
        Dim seen As New List(Of Form)
        Dim captions As New List(Of String)
        ' A WinForms Timer ticks on this thread's message loop, which keeps pumping while a modal
        ' form is open, so a tick can reach the form that is blocking click.
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick,
            Sub()
                ' Each tick takes the first modal form not yet seen, so successive dialogs are
                ' answered in the order they open; seen keeps a form that is slow to close from
                ' being answered twice.
                Dim m As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(x) x.Modal AndAlso Not seen.Contains(x))
                If m Is Nothing Then Return
                seen.Add(m)
                captions.Add(m.Text)
                ' With no respond, each modal form is simply closed, but its caption is still
                ' recorded.
                If respond Is Nothing Then m.Close() Else respond(m)
            End Sub
        t.Start()
        Try
            ' click returns only after every modal form it opened has closed; a form that respond
            ' leaves open keeps it blocked.
            click()
        Finally
            ' Disposing in Finally stops the timer even when click throws, so it cannot answer
            ' forms opened by a later call.
            t.Dispose()
        End Try
        Return captions
    End Function

    Private Shared Sub Press(dialog As Form, text As String)
        ' The button is found by its caption, so a missing caption makes First throw and the test
        ' fail.
        dialog.Controls.OfType(Of Button)().First(Function(b) b.Text = text).PerformClick()
    End Sub

    ''' <summary>Answers Dialog1 or Dialog2: removes the first entry, then presses button.</summary>
    Private Shared Function RemoveFirst(button As String) As Action(Of Form)
        Return Sub(d)
                   ' Only the first entry is selected, so Remove takes exactly one entry.
                   DirectCast(d.Controls("ListBox1"), ListBox).SetSelected(0, True)
                   Press(d, "Remove")
                   Press(d, button)
               End Sub
    End Function

    ''' <summary>The entries that the dialog behind item shows, left unchanged.</summary>
    Private Shared Function Listed(item As ToolStripItem) As String()
        ' This stays Nothing when no modal form opens.
        Dim items As String() = Nothing
        Answer(AddressOf item.PerformClick,
            Sub(d)
                ' The entries are copied before Cancel closes the dialog; Cancel leaves the list
                ' the form keeps unchanged, as the file-list test checks.
                items = DirectCast(d.Controls("ListBox1"), ListBox).Items.Cast(Of String)().ToArray()
                Press(d, "Cancel")
            End Sub)
        Return items
    End Function

    <Fact>
    Public Sub StartShowsLogoAndDefaultPatterns()
        Dim f As DropForm = Open()
        Assert.Equal(New Drawing.Size(256, 41), f.PictureBox1.Image.Size)
        Assert.Equal(Defaults, Listed(f.EditSupportedExtensionsToolStripMenuItem))
    End Sub

    <Fact>
    Public Sub ImportFilesAddsTheChosenFile()
        Dim a As String = Make("a.txt")
        Dim f As DropForm = Open()
        Answer(AddressOf f.FilesToolStripMenuItem.PerformClick,
            Sub(d)
                ' The file dialog is driven through its editable name box; a full path plus Open
                ' picks that one file.
                d.Controls.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = a
                Press(d, "Open")
            End Sub)
        Assert.Equal("Total Files Imported: 1", f.MiniText.Text)
    End Sub

    <Fact>
    Public Sub ImportFolderTakesListedExtensionsRecursively()
        ' c.css matches none of the default patterns.
        Make("a.txt") : Make("b.TXT") : Make("c.css") : Make("sub/d.htm")
        Dim f As DropForm = Open()
        Answer(AddressOf f.AFolderToolStripMenuItem.PerformClick,
            Sub(d)
                ' Mono's folder browser tags each tree node with its path.
                Dim tree As TreeView = d.Controls.OfType(Of TreeView)().First()
                Dim node As TreeNode = tree.Nodes(0).Nodes.Cast(Of TreeNode)().First(Function(n) n.Tag.Equals("MyComputer://"))
                Dim chain As New List(Of String)
                Dim dir As New DirectoryInfo(folder)
                ' This builds the ancestors from the top down, e.g. /tmp/x gives "", /tmp, /tmp/x:
                ' trimming slashes turns the root into an empty string, matching trimmed tags.
                Do While dir IsNot Nothing
                    chain.Insert(0, dir.FullName.TrimEnd("/"c))
                    dir = dir.Parent
                Loop
                For Each p As String In chain
                    ' Expanding first lets the node list its children before the next part of the
                    ' path is looked up.
                    node.Expand()
                    node = node.Nodes.Cast(Of TreeNode)().First(Function(n) CStr(n.Tag).TrimEnd("/"c) = p)
                Next
                tree.SelectedNode = node
                Press(d, "OK")
            End Sub)
        Assert.Equal("Total Files Imported: 2", f.MiniText.Text)
    End Sub

    <Fact>
    Public Sub DropImportsFolderAndFileAndEnablesStart()
        Make("dir/x.txt")
        Dim f As DropForm = Open()
        f.TextBox1.Text = "a"
        f.TextBox2.Text = "b"
        ' One drop holds a folder and a file: x.txt comes from the folder, and y.dat counts even
        ' though .dat is not a listed pattern.
        f.Drop(Path.Combine(folder, "dir"), Make("y.dat"))
        Assert.Equal("Total Files Imported: 2", f.MiniText.Text)
        Assert.True(f.Button1.Enabled)
    End Sub

    <Fact>
    Public Sub StartReplacesBacksUpAndSkipsMissingFiles()
        Dim a As String = Make("a.txt", "Go go GO")
        Dim b As String = Make("b.txt")
        Dim ansi As Text.Encoding = Text.Encoding.GetEncoding(1252)
        ' b is rewritten in code page 1252, so the byte-for-byte check below shows whether the
        ' replacement kept the file's encoding.
        File.WriteAllText(b, "café go", ansi)
        Dim f As DropForm = Open()
        ' missing.txt is never created, which is what makes the run show Error! before it goes on
        ' to b.
        f.Drop(a, Path.Combine(folder, "missing.txt"), b)
        f.TextBox1.Text = "go"
        f.TextBox2.Text = "gone"
        f.CheckBox1.Checked = True
        ' A file dropped while the run waits on a message box is left for the next run.
        Dim captions As List(Of String) = Answer(AddressOf f.Button1.PerformClick,
            Sub(m)
                If m.Text = "Error!" Then f.Drop(Make("c.txt", "go"))
                m.Close()
            End Sub)
        Assert.Equal("Error!", captions.First())
        Assert.Equal("Finished!", captions.Last())
        ' Only the lower-case go changed, so this first run matched case.
        Assert.Equal("Go gone GO", File.ReadAllText(a))
        Assert.Equal(ansi.GetBytes("café gone"), File.ReadAllBytes(b))
        ' c.txt was dropped during the run and was not processed by it.
        Assert.Equal("go", File.ReadAllText(Path.Combine(folder, "c.txt")))
        ' OLDa.txt holds a's content from before the run.
        Assert.Equal("Go go GO", File.ReadAllText(Path.Combine(folder, "OLDa.txt")))
        File.WriteAllText(a, "Go go GO")
        f.CheckBox2.Checked = False
        Answer(AddressOf f.Button1.PerformClick)
        ' With CheckBox2 cleared, all three spellings are replaced.
        Assert.Equal("gone gone gone", File.ReadAllText(a))
    End Sub

    <Fact>
    Public Sub EditFileListRemovesOnOkOnly()
        Dim f As DropForm = Open()
        ' With no files imported, the menu shows one message box and no dialog.
        Assert.Equal({"Add files first"}, Answer(AddressOf f.EditFileListToolStripMenuItem.PerformClick))
        Dim b As String = Make("b.txt")
        f.Drop(Make("a.txt"), b)
        ' Cancel after a removal leaves both files listed, as the next line checks.
        Answer(AddressOf f.EditFileListToolStripMenuItem.PerformClick, RemoveFirst("Cancel"))
        Assert.Equal(2, Listed(f.EditFileListToolStripMenuItem).Length)
        Answer(AddressOf f.EditFileListToolStripMenuItem.PerformClick, RemoveFirst("OK"))
        Assert.Equal("Total Files Imported: 1", f.MiniText.Text)
        ' a.txt was the first entry, so only b remains.
        Assert.Equal({b}, Listed(f.EditFileListToolStripMenuItem))
    End Sub

    <Fact>
    Public Sub EditExtensionsAddsPatternForNextImport()
        Make("dir/a.css")
        Dim f As DropForm = Open()
        Answer(AddressOf f.EditSupportedExtensionsToolStripMenuItem.PerformClick,
            Sub(d)
                ' Pressing Add while the box is empty adds nothing, so the list gains only *.css.
                Press(d, "Add")
                d.Controls("TextBox1").Text = "*.css"
                Press(d, "Add")
                Press(d, "OK")
            End Sub)
        Assert.Equal(Defaults.Concat({"*.css"}), Listed(f.EditSupportedExtensionsToolStripMenuItem))
        f.Drop(Path.Combine(folder, "dir"))
        ' a.css is imported once the new pattern is listed, so the import reads the edited list.
        Assert.Equal("Total Files Imported: 1", f.MiniText.Text)
    End Sub

    <Fact>
    Public Sub AboutShowsTitleAndVersion()
        Dim f As DropForm = Open()
        f.AboutToolStripMenuItem.PerformClick()
        ' The About form is shown without waiting, so it is found among the open forms; adding it
        ' to forms lets Dispose clean it up if the test fails early.
        Dim about As AboutBox1 = Application.OpenForms.OfType(Of AboutBox1)().Single()
        forms.Add(about)
        Dim asm As Assembly = GetType(Form1).Assembly
        Assert.Equal(asm.GetCustomAttribute(Of AssemblyTitleAttribute)().Title, about.LabelProductName.Text)
        Assert.Equal("Version " & asm.GetName().Version.ToString(), about.LabelVersion.Text)
        about.OKButton.PerformClick()
        ' Closing a form shown this way disposes it.
        Assert.True(about.IsDisposed)
    End Sub

    <Fact>
    Public Sub NewClearsTextsAndFiles()
        Dim f As DropForm = Open()
        f.Drop(Make("a.txt"))
        f.TextBox1.Text = "a"
        f.NewToolStripMenuItem.PerformClick()
        Assert.Equal("", f.TextBox1.Text)
        Assert.Equal("Started a new task.", f.MiniText.Text)
        f.TextBox1.Text = "a"
        f.TextBox2.Text = "b"
        ' New also empties the file list, so filled texts alone no longer enable Start.
        Assert.False(f.Button1.Enabled)
    End Sub

    <Fact>
    Public Sub ExitSavesPatternsForTheNextStart()
        Dim f As DropForm = Open()
        Answer(AddressOf f.EditSupportedExtensionsToolStripMenuItem.PerformClick, RemoveFirst("OK"))
        ' Exit writes the current patterns to cfg, one per line; the second Open reads them back
        ' when it loads.
        f.ExitToolStripMenuItem.PerformClick()
        Assert.Equal(Defaults.Skip(1), File.ReadAllLines(cfg))
        Assert.Equal(Defaults.Skip(1), Listed(Open().EditSupportedExtensionsToolStripMenuItem))
    End Sub

    <Fact>
    Public Sub EmptySearchOrReplaceTextChangesNothing()
        Dim f As DropForm = Open()
        f.Drop(Make("a.txt"))
        f.TextBox1.Text = "go"
        ' Search text with no replace text leaves Start disabled, and the reverse case does the
        ' same.
        Assert.False(f.Button1.Enabled)
        f.TextBox1.Text = ""
        f.TextBox2.Text = "went"
        Assert.False(f.Button1.Enabled)
        ' No control reaches the replace with an empty search text, so it is called directly.
        Dim wordReplace As MethodInfo = GetType(Form1).GetMethod("WordReplace", BindingFlags.NonPublic Or BindingFlags.Instance)
        ' Invoke returns Object, compared with the expected string by value; an empty search gives
        ' back the input text.
        Assert.Equal("Go go", wordReplace.Invoke(f, {"Go go", "", "went"}))
    End Sub
End Class
