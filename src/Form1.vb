' Collects a list of file paths and then replaces one piece of text with another in every listed
' file. Paths come from the open-file dialog, from drag-and-drop, or from a recursive folder
' search filtered by the extension list. At load, the extension list is read from Extensions.cfg
' in the application folder, or filled with defaults if that file is missing, and it is written
' back on closing. Every change to the file list or the two text boxes calls CheckToEnable, which
' decides whether the replace button can be used. Dialog1 and Dialog2 edit the file list and the
' extension list through their ListBox1.
Imports System.IO

Public Class Form1
    ''' <summary>
    ''' Paths are kept in import order and duplicates are not removed, so a file imported twice is
    ''' rewritten twice in one run.
    ''' </summary>
    Private files As New ArrayList
    ''' <summary>
    ''' Entries have the form "*.txt". GetFiles drops the first character of each entry, so "*.txt"
    ''' matches files whose extension is ".txt".
    ''' </summary>
    Private extensions As New ArrayList
    ''' <summary>
    ''' Folder of the running executable, where Extensions.cfg is read and written.
    ''' </summary>
    Dim dir As String = My.Application.Info.DirectoryPath

    Private Sub Form1_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragDrop
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            Dim locs As String() = DirectCast(e.Data.GetData(DataFormats.FileDrop), String())

            For Each loc As String In locs
                ' A dropped path with no extension that is not a file is treated as a folder and
                ' searched recursively. A file is added whatever the extension list says.
                If Path.GetExtension(loc) = Nothing And Not File.Exists(loc) Then
                    files.AddRange(GetFiles(loc, extensions))
                Else
                    files.Add(loc)
                End If
            Next loc
            MiniText.Text = "Total Files Imported: " & files.Count
            CheckToEnable()
        End If
    End Sub

    Private Sub Form1_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragEnter
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.All
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' A failed write of the configuration is ignored, so closing still goes ahead.
        On Error Resume Next
        Dim text As String = Nothing
        Dim itm As String
        ' Each extension is written on its own line. An empty list leaves text as Nothing, which
        ' writes an empty file.
        For Each itm In extensions
            text = text & itm & vbNewLine
        Next

        File.WriteAllText(dir & "\Extensions.cfg", text)
    End Sub

    Private Sub Form1_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ' Defaults are used only when the file is missing. An existing but empty file gives an
        ' empty list, and then folder imports find nothing.
        If File.Exists(dir & "\Extensions.cfg") = False Then
            extensions.Add("*.txt")
            extensions.Add("*.htm")
            extensions.Add("*.html")
            extensions.Add("*.php")
            extensions.Add("*.asp")
            extensions.Add("*.nfo")
        Else
            Dim sr As StreamReader = File.OpenText(dir & "\Extensions.cfg")
            Dim s As String = sr.ReadLine()
            ' ReadLine returns Nothing at the end of the file, and in VB an empty line also equals
            ' Nothing. A blank line therefore ends the list, and later lines are dropped at the
            ' next save.
            Do Until s = Nothing
                extensions.Add(s)
                s = sr.ReadLine()
            Loop
            sr.Close()
        End If
        ' Create a ToolTip object.
        Dim myToolTip As New ToolTip
        ' Set the tooltip string for the CheckBox.
        myToolTip.SetToolTip(CheckBox2, "When checked the replacment will only be applied to the exact word (Example: Going won't be replaced with going).")
        myToolTip.SetToolTip(CheckBox1, "When checked before replacing any word a backup will be created with an addition of OLD.")
    End Sub

    Private Sub FilesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FilesToolStripMenuItem.Click
        'OpenFileDialogs

        Dim FileDialog As OpenFileDialog = New OpenFileDialog()

        FileDialog.FileName = Nothing
        FileDialog.Multiselect = True
        FileDialog.Filter = "Supported Files (*.txt , *.htm , *.html , *.php , *.asp , *.nfo)|*.txt;*.htm;*.html;*.php;*.asp;*.nfo|All Files (*.*)|*.*"
        If (FileDialog.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            files.AddRange(FileDialog.FileNames)
            MiniText.Text = "Total Files Imported: " & files.Count

            CheckToEnable()
        End If
    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        ' The maximum is the file count, and counter rises by one per file until it reaches it.
        ProgressBar.Maximum = files.Count
        ProgressBar.Value = 0
        ProgressBar.Visible = True

        Dim counter As Integer = 0
        MiniText.Text = "WordReplace has started..."

        ' The run goes through a copy, so files added or removed meanwhile wait for the next run.
        For Each filePath As String In files.ToArray()
            ' Pumping messages keeps the form responsive, and it also lets menu actions change
            ' files while the loop runs over its copy.
            My.Application.DoEvents()
            counter = counter + 1
            ProgressBar.Value = counter
            Try
                ' A file that is not valid UTF-8 is read, and written back, in the ANSI code page.
                Dim encoding As System.Text.Encoding = New System.Text.UTF8Encoding(False, True)
                Dim str As String
                Try
                    str = File.ReadAllText(filePath, encoding)
                Catch ex As System.Text.DecoderFallbackException
                    encoding = System.Text.Encoding.GetEncoding(Globalization.CultureInfo.CurrentCulture.TextInfo.ANSICodePage)
                    str = File.ReadAllText(filePath, encoding)
                End Try
                ' counter is the number of the current file, not a percentage.
                MiniText.Text = "Processing... " & counter & " Precent Complete"

                If CheckBox1.CheckState = CheckState.Checked Then

                    MiniText.Text = "Creating backup..."
                    ' The backup is placed beside the original with "OLD" in front of its name, so
                    ' C:\a\b.txt becomes C:\a\OLDb.txt. An existing backup is overwritten. If the
                    ' copy fails, a message is shown and the file is still rewritten.
                    Dim bakfile As String = Path.GetFileName(filePath)
                    bakfile = "OLD" & bakfile

                    Try
                        File.Copy(filePath, Path.GetDirectoryName(filePath) & "\" & bakfile, True)
                        bakfile = Nothing
                        MiniText.Text = "Backup created sucessfuly"
                    Catch ex As Exception
                        MsgBox("Backup creation failed! " & ex.Message, MsgBoxStyle.Exclamation, "Error!")
                    End Try
                End If

                ' Checked gives String.Replace, a case-sensitive replacement of every occurrence.
                ' Unchecked gives WordReplace, which matches regardless of case.
                If CheckBox2.CheckState = CheckState.Checked Then
                    str = str.Replace(TextBox1.Text, TextBox2.Text)
                Else
                    str = WordReplace(str, TextBox1.Text, TextBox2.Text)
                End If

                Try
                    File.WriteAllText(filePath, str, encoding)
                Catch ex As Exception
                    MsgBox("Error: " & ex.Message, MsgBoxStyle.Exclamation, "Error on file " & filePath)
                    Continue For
                End Try
            Catch ex As Exception
                ' This catches read failures and any error while replacing. The file is left
                ' unwritten and the loop moves on.
                MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error!")
                MsgBox("File: " & filePath & " will be skipped.")
                Continue For
            End Try


        Next filePath
        ProgressBar.Visible = False
        counter = 0
        MiniText.Text = "Word replacement completed."
        MsgBox("Finished!", MsgBoxStyle.Information, "Finished!")
    End Sub

    ''' <summary>
    ''' Searches a lowercased copy with 1-based InStr and applies the same edit, at the same index,
    ''' to both the original and the copy, so their positions stay aligned. For "Go go", find "GO",
    ''' replace "run": i=0 gives "run go" and start=4; InStr(4) finds 5, so i=4 gives "run run" and
    ''' start=8. InStr past the end returns 0, so i=-1 ends the loop.
    ''' </summary>
    Private Function WordReplace(ByVal InputString As String, ByVal Find As String, ByVal Replace As String)
        Dim i As Integer
        Dim start As Integer = 1
        Dim Inputsaved As String = InputString
        InputString = LCase(InputString)
        Find = LCase(Find)
        Do
            i = InStr(start, InputString, Find) - 1
            ' With an empty Find, InStr would return start forever, so the loop exits and returns
            ' the input unchanged.
            If i < 0 Or Len(Find) = 0 Then
                Exit Do
            Else
                Inputsaved = Inputsaved.Remove(i, Len(Find))
                Inputsaved = Inputsaved.Insert(i, Replace)
                InputString = InputString.Remove(i, Len(Find))
                InputString = InputString.Insert(i, Replace)
                ' i is 0-based. Adding Len(Replace) skips the inserted text, so a replacement that
                ' contains Find is not matched again, and the +1 converts back to InStr's 1-based
                ' start.
                start = i + Len(Replace) + 1
            End If
        Loop
        Return Inputsaved
    End Function

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub AFolderToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AFolderToolStripMenuItem.Click
        Dim FolderDialog As FolderBrowserDialog = New FolderBrowserDialog

        FolderDialog.Description = "Please pick up a folder to import its content."
        FolderDialog.SelectedPath = Nothing


        If (FolderDialog.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            On Error Resume Next
            ' If the chosen folder itself cannot be read, GetFiles throws, nothing is added, and
            ' the status and button lines still run.
            files.AddRange(GetFiles(FolderDialog.SelectedPath, extensions))
            MiniText.Text = "Total Files Imported: " & files.Count
            CheckToEnable()
        End If
    End Sub

    Private Function GetFiles(ByVal Directory As String, ByVal Extensions As ArrayList) As ArrayList
        ' Only the top level is listed here; subfolders are handled by the recursion below.
        Dim allfiles As String() = System.IO.Directory.GetFiles(Directory, "*.*", System.IO.SearchOption.TopDirectoryOnly)
        Dim final As New ArrayList
        For Each file As String In allfiles
            For Each x As String In Extensions
                ' A file that matches two entries in the list is added twice.
                If Mid(x, 2) = Path.GetExtension(file) Then
                    final.Add(file)
                End If
            Next
        Next
        ' Each subfolder is searched on its own, so one that can't be read is skipped alone.
        For Each subfolder As String In System.IO.Directory.GetDirectories(Directory)
            Try
                final.AddRange(GetFiles(subfolder, Extensions))
            Catch ex As UnauthorizedAccessException
            End Try
        Next

        Return final


    End Function

    Private Sub TextBox1_TextChanged(sender As System.Object, e As System.EventArgs) Handles TextBox1.TextChanged
        CheckToEnable()
    End Sub

    Private Sub CheckToEnable()
        ' Enabled only when both boxes have text and at least one file is listed.
        If Len(TextBox1.Text) > 0 And Len(TextBox2.Text) > 0 And files.Count > 0 Then
            Button1.Enabled = True
        Else
            Button1.Enabled = False
        End If
    End Sub


    Private Sub TextBox2_TextChanged(sender As System.Object, e As System.EventArgs) Handles TextBox2.TextChanged
        CheckToEnable()
    End Sub

    Private Sub EditFileListToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles EditFileListToolStripMenuItem.Click
        If files.Count > 0 Then
            ' The same dialog instance is reused, so its list is cleared and refilled each time.
            Dialog1.ListBox1.Items.Clear()
            For Each i As String In files
                Dialog1.ListBox1.Items.Add(i)
            Next
            If Dialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' On OK, the dialog's list replaces files completely; on Cancel, files is left
                ' unchanged.
                files.Clear()
                For Each lst As String In Dialog1.ListBox1.Items
                    files.Add(lst)
                Next
                MiniText.Text = "Total Files Imported: " & files.Count
                CheckToEnable()
            End If
        Else
            MsgBox("You have no files to view , please add them at File > Import", MsgBoxStyle.Information, "Add files first")
        End If
    End Sub

    Private Sub AboutToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        ' Shown without blocking, so the main form stays usable.
        AboutBox1.Show()
    End Sub

    Private Sub NewToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles NewToolStripMenuItem.Click
        TextBox1.Text = Nothing
        TextBox2.Text = Nothing
        ' The extension list is kept; only the task's texts and files are reset.
        files.Clear()
        MiniText.Text = "Started a new task."
        CheckToEnable()
    End Sub

    Private Sub EditSupportedExtensionsToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles EditSupportedExtensionsToolStripMenuItem.Click
        Dialog2.ListBox1.Items.Clear()
        Dim i As String
        For Each i In extensions
            Dialog2.ListBox1.Items.Add(i)
        Next

        If Dialog2.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' The edited list takes effect for later folder imports and is saved when the form
            ' closes.
            extensions.Clear()
            For Each lst As String In Dialog2.ListBox1.Items
                extensions.Add(lst)
            Next
        End If
    End Sub
End Class
