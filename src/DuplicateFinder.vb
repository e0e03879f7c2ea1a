' Finds duplicate files under a chosen folder by comparing MD5 hashes, or finds files whose hash
' equals one typed checksum or the hash of one chosen file. The user picks a mode on pnlMode and
' confirms it with btnSwitchToPathSelection, then picks a folder on pnlSettings, and btnScan
' starts AnalysisWorker, which walks the tree with ScanFiles on a background thread. Each result
' and each scanned-file count is posted to the UI thread with lb.BeginInvoke, and FinishScan
' restores the controls when the walk ends or is cancelled. Each row in lb holds a left and a
' right column, and the view and delete buttons act on these by index.
Imports System_Ninja.API
Imports System.IO
Imports System.Security.Cryptography
Imports System.Text

Public Class DuplicateFinder

    Private Function get_string(ByVal str As String) As String
        Return translate_string(str)
    End Function

    Sub New()
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Each entry joins a hash and a path as "md5|path". It is filled only in duplicates mode, and
    ''' it is cleared both before and after each scan.
    ''' </summary>
    Dim hash_list As New List(Of String)
    ''' <summary>
    ''' Lower-case hex MD5 that ScanFiles compares against in the specific-file and checksum modes.
    ''' btnSwitchToPathSelection_Click sets it.
    ''' </summary>
    Friend specific_hash As String = Nothing
    ''' <summary>
    ''' Raised once per hashed file on the UI thread and shown in the first column header.
    ''' </summary>
    Dim file_count As Double
    Dim ignore_large_files As Boolean = False

    Private Sub btnScan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnScan.Click

        If Not IO.Directory.Exists(txtPath.Text) Then
            MessageBox.Show(get_string("The specified firectory does not exist."))
            Exit Sub
        End If

        btnScan.Text = get_string("Cancel")
        GroupBox1.Enabled = False
        btnBrowse.Enabled = False

        hash_list.Clear()
        file_count = 0
        lb.Items.Clear()
        start_progress_marquee(True)

        ' Progress is not reported through the worker's events, because ScanFiles posts its
        ' updates with BeginInvoke. Supporting cancellation lets CancelAsync set
        ' CancellationPending, which ScanFiles polls.
        AnalysisWorker.WorkerReportsProgress = False
        AnalysisWorker.WorkerSupportsCancellation = True
        AnalysisWorker.RunWorkerAsync()

        pnlResults.Dock = DockStyle.Fill
        pnlResults.BringToFront()

        ExportResultsToolStripMenuItem.Enabled = False

        CancelScanToolStripMenuItem.Text = get_string("Cancel")

    End Sub

    ''' <summary>
    ''' These delegates let the worker thread post AddItems, AddToFileCount and FinishScan to lb's
    ''' UI thread through BeginInvoke.
    ''' </summary>
    Delegate Sub AddValue(ByVal item1 As String, ByVal item2 As String)
    Delegate Sub IncrementCount()
    Delegate Sub ProcessFinished()

    ''' <summary>
    ''' Subfolders are scanned before the files of this folder. A file that cannot be read is logged
    ''' and skipped. Any other exception stops the rest of this folder only, and the calling level
    ''' carries on with its next subfolder.
    ''' </summary>
    Sub ScanFiles(ByVal rootFolder As String, ByVal fileExtension As String)

        Try
            Dim folders() As String = IO.Directory.GetDirectories(rootFolder)
            For Each folder In folders
                ScanFiles(folder, fileExtension)
                ' This is checked after each subfolder returns, so a cancel unwinds every
                ' recursion level without starting that level's next subfolder.
                If AnalysisWorker.CancellationPending Then
                    AnalysisWorker.Dispose()
                    Exit Sub
                End If
            Next

            For Each f As String In IO.Directory.GetFiles(rootFolder, fileExtension)
                If AnalysisWorker.CancellationPending Then
                    AnalysisWorker.Dispose()
                    Exit Sub
                End If
                ' EndsWith here is case-sensitive, so in music mode a file named song.MP3 is
                ' skipped. The pictures filter below works the same way.
                If btnMusic.Checked Then
                    If Not f.EndsWith(".wma") AndAlso Not f.EndsWith(".mp3") Then Continue For
                End If
                If btnPictures.Checked Then
                    If Not f.EndsWith(".jpg") AndAlso Not f.EndsWith(".jpeg") AndAlso Not f.EndsWith(".png") AndAlso Not f.EndsWith(".gif") Then Continue For
                End If


                ' 104857600 bytes is 100 MiB. A file of exactly that size is still hashed.
                If ignore_large_files Then
                    Dim file_info As New FileInfo(f)
                    If file_info.Length > 104857600 Then Continue For
                End If

                Dim md5 As String = Nothing
                Try
                    md5 = GetMD5(f)
                Catch ex As Exception
                    write_error(ex)
                    Continue For
                End Try

                ' The first stored entry with the same hash is paired with f, and then f is stored
                ' too. With three copies a, b and c, both b and c are paired with a. Every hash is
                ' 32 characters, so StartsWith matches exactly the entries with that hash, and the
                ' Replace leaves just the stored path.
                If btnDuplicates.Checked Then
                    For Each s As String In hash_list
                        If s.StartsWith(md5) Then
                            lb.BeginInvoke(New AddValue(AddressOf AddItems), s.Replace(md5 & "|", ""), f)
                            GoTo skipper
                        End If
                    Next
skipper:
                    ' The Contains check keeps one entry per hash and path. AddItems also drops
                    ' any pair whose two paths are equal.
                    If Not hash_list.Contains(md5 & "|" & f) Then hash_list.Add(md5 & "|" & f)
                End If

                ' GetMD5 returns lower-case hex, the form that specific_hash is stored in.
                If (btnSpecify.Checked OrElse boxChecksum.Checked) AndAlso md5 = specific_hash Then
                    lb.BeginInvoke(New AddValue(AddressOf AddItems), get_string("Duplicate of specified file:"), f)
                End If

                ' Posted for every file that got a hash, whatever the mode. Filtered, oversized
                ' and unreadable files are not counted.
                lb.BeginInvoke(New IncrementCount(AddressOf AddToFileCount))
            Next
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Runs on the UI thread through BeginInvoke. For example, the 250th call sets the header to
    ''' "250 Files Scanned", with that text translated.
    ''' </summary>
    Private Sub AddToFileCount()
        file_count += 1
        lb.Columns(0).Text = file_count & " " & get_string("Files Scanned")
    End Sub

    Private Sub FinishScan()
        scan_completed()
    End Sub

    ''' <summary>
    ''' Returns the form to idle: settings can be changed again and export is allowed. The menu item
    ''' now reads Start Again, and CancelScanToolStripMenuItem_Click branches on that caption.
    ''' </summary>
    Sub scan_completed()
        GroupBox1.Enabled = True
        btnScan.Text = get_string("Scan for duplicates")
        btnBrowse.Enabled = True
        ExportResultsToolStripMenuItem.Enabled = True
        CancelScanToolStripMenuItem.Text = get_string("Start Again")
        hash_list.Clear()
        start_progress_marquee(False)
    End Sub

    ''' <summary>
    ''' first is the earlier path, or the translated label in the hash modes. second is the file
    ''' just scanned.
    ''' </summary>
    Sub AddItems(ByVal first As String, ByVal second As String)

        If first = second Then Exit Sub

        lb.Items.Add(New System.Windows.Forms.ListViewItem(New String() {first, second}))

    End Sub

    ''' <summary>
    ''' Streams the whole file through the hash provider. An unreadable or locked file throws out of
    ''' here, and ScanFiles catches and logs it.
    ''' </summary>
    Function GetMD5(ByVal filepath As String) As String
        Dim res As String
        Using fs As New FileStream(filepath, FileMode.Open, FileAccess.Read)
            Using md5 As MD5CryptoServiceProvider = New MD5CryptoServiceProvider
                Dim hash As Byte() = md5.ComputeHash(fs)
                res = ByteArrayToString(hash)
            End Using
        End Using
        Return res
    End Function

    ''' <summary>
    ''' Each byte becomes two hex digits, so a 16-byte MD5 gives 32 characters. ToLower turns, for
    ''' example, byte 171's "AB" into "ab".
    ''' </summary>
    Function ByteArrayToString(ByVal arrInput() As Byte) As String
        Dim sb As New StringBuilder(arrInput.Length * 2)
        For i As Integer = 0 To arrInput.Length - 1
            sb.Append(arrInput(i).ToString("X2"))
        Next
        Return sb.ToString().ToLower
    End Function

    ''' <summary>
    ''' The form opens on the mode panel. The two menu captions are set through get_string after
    ''' translate_form has run.
    ''' </summary>
    Private Sub DuplicateFinder_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        pnlMode.BringToFront()
        pnlMode.Dock = DockStyle.Fill

        translate_form(Me)

        CancelScanToolStripMenuItem.Text = get_string("Cancel")
        ExportResultsToolStripMenuItem.Text = get_string("Export Results")

    End Sub

    ''' <summary>
    ''' Runs on the worker thread. "*.*" takes every file, and the mode filters are applied inside
    ''' ScanFiles. FinishScan is posted whether the walk ended normally or was cancelled.
    ''' </summary>
    Private Sub AnalysisWorker_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles AnalysisWorker.DoWork
        ScanFiles(txtPath.Text, "*.*")
        lb.BeginInvoke(New ProcessFinished(AddressOf FinishScan))
    End Sub

    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        ' Show the FolderBrowserDialog.
        Dim dialog As New FolderBrowserDialog
        dialog.Description = get_string("Please select the directory you wish to scan for duplicate files.")
        dialog.ShowNewFolderButton = False
        Dim result As DialogResult = dialog.ShowDialog()
        If result = Windows.Forms.DialogResult.OK Then
            txtPath.Text = dialog.SelectedPath
        End If
    End Sub


    ''' <summary>
    ''' ScanFiles reads this field rather than the checkbox itself.
    ''' </summary>
    Private Sub boxLarge_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles boxLarge.CheckedChanged
        If boxLarge.Checked = True Then
            ignore_large_files = True
        Else
            ignore_large_files = False
        End If
    End Sub

#Region "Switch Detection Mode"

    ''' <summary>
    ''' Each of the three mode handlers enables only the inputs its own mode needs: none here, the
    ''' file path for btnSpecify, and the hash box for boxChecksum.
    ''' </summary>
    Private Sub btnDuplicates_CheckedChanged_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDuplicates.CheckedChanged
        Label3.Enabled = False
        txtFilePath.Enabled = False
        btnBrowseFile.Enabled = False
        Label4.Enabled = False
        txtHash.Enabled = False
    End Sub

    Private Sub btnSpecify_CheckedChanged_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSpecify.CheckedChanged
        Label3.Enabled = True
        txtFilePath.Enabled = True
        btnBrowseFile.Enabled = True
        Label4.Enabled = False
        txtHash.Enabled = False
    End Sub

    Private Sub boxChecksum_CheckedChanged_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles boxChecksum.CheckedChanged
        Label3.Enabled = False
        txtFilePath.Enabled = False
        btnBrowseFile.Enabled = False
        Label4.Enabled = True
        txtHash.Enabled = True
    End Sub

#End Region

    ''' <summary>
    ''' Checks the chosen mode's input and stores specific_hash before moving to the settings panel,
    ''' and on bad input it stays on pnlMode. In the two hash modes each result's left column holds
    ''' the label text, not a path, so the left View and Delete buttons are disabled. Duplicates
    ''' mode enables them again.
    ''' </summary>
    Private Sub btnSwitchToPathSelection_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSwitchToPathSelection.Click

        If boxChecksum.Checked Then

            ' Only the length is checked. Lower-casing lets a checksum typed in capitals compare
            ' equal.
            If txtHash.Text.Length = 32 Then
                'MD5 hashes are all exactly 32 characters long
                specific_hash = txtHash.Text.ToLower
                btnViewL.Enabled = False
                btnDeleteL.Enabled = False
            Else
                MessageBox.Show(get_string("Please enter a valid MD5 checksum. Value must be exactly 32 characters in length"))
                pnlMode.BringToFront()
                pnlMode.Dock = DockStyle.Fill
                Exit Sub
            End If

        End If

        If btnSpecify.Checked Then

            ' The chosen file is hashed here on the UI thread, before any scan starts.
            If My.Computer.FileSystem.FileExists(txtFilePath.Text) = True Then
                'hash the file first
                specific_hash = GetMD5(txtFilePath.Text)
                btnViewL.Enabled = False
                btnDeleteL.Enabled = False
            Else
                MessageBox.Show(get_string("The specified file no longer exists."))
                pnlMode.BringToFront()
                pnlMode.Dock = DockStyle.Fill
                Exit Sub
            End If

        End If

        If btnDuplicates.Checked Then
            btnViewL.Enabled = True
            btnDeleteL.Enabled = True
        End If

        'nothing went wrong, go on to the next panel
        pnlSettings.Dock = DockStyle.Fill
        pnlSettings.BringToFront()

    End Sub

    Private Sub btnBrowseFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowseFile.Click

        Dim file As New OpenFileDialog

        file.InitialDirectory = "C:\"
        file.Filter = "All files (*.*)|*.*"
        file.FilterIndex = 2
        file.RestoreDirectory = True

        If file.ShowDialog = Windows.Forms.DialogResult.OK Then
            txtFilePath.Text = file.FileName
        End If

    End Sub

    ''' <summary>
    ''' The branch is chosen by comparing the caption with the translated "Cancel", so both captions
    ''' must come from get_string. CancelAsync only sets CancellationPending; ScanFiles stops at its
    ''' next check, and FinishScan then runs.
    ''' </summary>
    Private Sub CancelScanToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelScanToolStripMenuItem.Click
        If CancelScanToolStripMenuItem.Text = get_string("Cancel") Then
            AnalysisWorker.CancelAsync()
            AnalysisWorker.Dispose()
            CancelScanToolStripMenuItem.Text = get_string("Start Again")
        Else
            'this is called to reset the form
            lb.Items.Clear()
            ' Returns to the mode panel so that a new mode and folder can be picked.
            pnlMode.BringToFront()
        End If
    End Sub

    ''' <summary>
    ''' Export is enabled only once scan_completed has run.
    ''' </summary>
    Private Sub ExportResultsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportResultsToolStripMenuItem.Click
        save_listview_to_log(lb)
    End Sub

#Region "View and Delete Files"

    Private Sub btnDeleteL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteL.Click
        delete_duplicate_files(0)
    End Sub

    Private Sub btnDeleteR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteR.Click
        delete_duplicate_files(1)
    End Sub

    ''' <summary>
    ''' Index 0 deletes the left-column file of each selected row, and index 1 the right. A row is
    ''' removed only after its file is deleted, while a failed delete is logged and the row stays.
    ''' Both delete buttons are disabled during the loop so that DoEvents cannot start a second
    ''' pass.
    ''' </summary>
    Private Sub delete_duplicate_files(ByVal index As Integer)

        Me.Cursor = Cursors.WaitCursor
        Dim j As Integer = 0

        btnDeleteL.Enabled = False
        btnDeleteR.Enabled = False

        ' Deletion runs on the UI thread. j counts only the selected rows, so the window pumps
        ' messages after about every hundred deletions.
        ' A copy of the rows is walked, as rows are removed on the way.
        For Each itm As Windows.Forms.ListViewItem In lb.Items.Cast(Of Windows.Forms.ListViewItem).ToList()
            Dim filename As String = itm.SubItems(index).Text
            If itm.Selected = True Then
                j += 1
                Try
                    File.Delete(filename)
                    itm.Remove()
                Catch ex As Exception
                    write_error(ex)
                End Try
            End If
            If j > 100 Then
                Application.DoEvents()
                j = 0
            End If
        Next

        btnDeleteL.Enabled = True
        btnDeleteR.Enabled = True

        Me.Cursor = Cursors.Default

    End Sub

    Private Sub btnViewL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnViewL.Click
        open_containing_folder(0)
    End Sub

    Private Sub btnViewR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnViewR.Click
        open_containing_folder(1)
    End Sub

    ''' <summary>
    ''' Opens one Explorer window on the containing folder for each selected row. The first failure
    ''' is logged, shown as a tooltip and ends the loop.
    ''' </summary>
    Private Sub open_containing_folder(ByVal index As Integer)
        Try
            For Each itm As Windows.Forms.ListViewItem In lb.Items
                Dim filename As String = itm.SubItems(index).Text
                If itm.Selected = True Then Process.Start("explorer.exe", FolderFromFileName(filename))
            Next
        Catch ex As Exception
            write_error(ex)
            display_tooltip_alert(get_string("The file or folder specified may no longer exist."))
        End Try
    End Sub

    Public Function FolderFromFileName(ByVal FileFullPath As String) As String
        ' The trailing separator is kept, so "C:\a\b.txt" gives "C:\a\" on Windows and "/a/b.txt"
        ' gives "/a/" elsewhere. A path with no separator gives an empty string.
        Dim i As Integer = FileFullPath.LastIndexOf(IO.Path.DirectorySeparatorChar)
        ' LastIndexOf gives -1 when no separator is found, so adding 1 gives a length of 0.
        i += 1
        Return FileFullPath.Substring(0, i)
    End Function

#End Region

End Class
