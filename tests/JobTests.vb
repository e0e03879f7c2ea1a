Imports System.Security.Cryptography

''' <summary>One test a job of ../shared/JOBS.md, each through the window that the program's start opens.</summary>
Public Class JobTests

    ''' <summary>
    ''' Hashes the UTF-8 bytes of the text. BitConverter gives dash-separated upper-case pairs,
    ''' which become 32 lower-case hex digits once the dashes are removed.
    ''' </summary>
    Private Shared Function Md5Of(ByVal content As String) As String
        Using md5 As MD5 = MD5.Create()
            Return BitConverter.ToString(md5.ComputeHash(Text.Encoding.UTF8.GetBytes(content))).Replace("-", "").ToLower()
        End Using
    End Function

    <Fact>
    Public Sub Job1_StartOpensModePanelInGlobalMode()
        Using app As New AppRun
            Assert.True(app.ModeShown())
            Assert.True(app.Run(Function() app.Form.btnDuplicates.Checked))
            ' A single False covers all three controls through OrElse, so the test fails if any
            ' one of them is enabled.
            Assert.False(app.Run(Function() app.Form.txtFilePath.Enabled OrElse app.Form.txtHash.Enabled OrElse app.Form.btnBrowseFile.Enabled))
        End Using
    End Sub

    <Fact>
    Public Sub Job2_GlobalScanPairsEachLaterMatchWithTheFirstFileSeen()
        ' Three files share one content and u.txt is alone. The expected rows name sub/b.txt as
        ' the first file seen, so the test relies on the subfolder being scanned before the root's
        ' own files.
        Dim root As String = AppRun.MakeTree("sub/b.txt=same", "a.txt=same", "c.txt=same", "u.txt=unique")
        ' A link to nothing is listed as a file that cannot be read: it is logged and the rest is scanned.
        Process.Start("ln", "-s " & Path.Combine(root, "gone") & " " & Path.Combine(root, "link.txt")).WaitForExit()
        ' The error log's length is taken before the scan, so that growth afterwards can only come
        ' from the scan, here the broken link.
        Dim logged As Long = AppRun.ErrorLogLength()
        Using app As New AppRun
            app.Scan(root)
            Assert.True(AppRun.ErrorLogLength() > logged)
            Dim first As String = Path.Combine(root, "sub", "b.txt")
            ' Rows are sorted because their order in the list is not fixed. Each row is "first
            ' file|later match", and both matches pair with sub/b.txt.
            Assert.Equal({first & "|" & Path.Combine(root, "a.txt"), first & "|" & Path.Combine(root, "c.txt")}, app.Rows().OrderBy(Function(r) r))
            ' Four counted files are sub/b.txt, a.txt, c.txt and u.txt, so the unreadable link is
            ' not counted.
            Assert.Equal("4 Files Scanned", app.Run(Function() app.Form.lb.Columns(0).Text))
            Assert.Equal("Start Again", app.Run(Function() app.Form.CancelScanToolStripMenuItem.Text))
        End Using
    End Sub

    <Fact>
    Public Sub Job3_MatchAGivenFile_AndAMissingOneKeepsTheModePanel()
        Dim root As String = AppRun.MakeTree("a.txt=same", "sub/b.txt=same", "u.txt=unique")
        ' The chosen file is in its own temporary folder, so the scanned tree does not list it as
        ' one of its own files.
        Dim chosen As String = Path.Combine(AppRun.MakeTree("chosen.txt=same"), "chosen.txt")
        Using app As New AppRun
            app.Run(Sub()
                        app.Form.btnSpecify.Checked = True
                        ' The ".gone" suffix names a file that does not exist, which the Next
                        ' button must reject.
                        app.Form.txtFilePath.Text = chosen & ".gone"
                    End Sub)
            ' ClickToMessage clicks through BeginInvoke, because the message box would otherwise
            ' block the Invoke that the test waits on.
            Assert.Equal("The specified file no longer exists.", app.ClickToMessage(app.Form.btnSwitchToPathSelection))
            Assert.True(app.ModeShown())
            app.Run(Sub() app.Form.txtFilePath.Text = chosen)
            app.Scan(root)
            Dim label As String = "Duplicate of specified file:|"
            ' Both copies of "same" match the chosen file, wherever they are in the tree, and
            ' u.txt does not.
            Assert.Equal({label & Path.Combine(root, "a.txt"), label & Path.Combine(root, "sub", "b.txt")}, app.Rows().OrderBy(Function(r) r))
        End Using
    End Sub

    <Fact>
    Public Sub Job4_MatchAnMd5Hash_AndAnotherLengthKeepsTheModePanel()
        Dim root As String = AppRun.MakeTree("a.txt=same", "u.txt=unique")
        Using app As New AppRun
            app.Run(Sub()
                        app.Form.boxChecksum.Checked = True
                        ' Dropping the first character leaves 31 hex digits, which the length
                        ' check must refuse.
                        app.Form.txtHash.Text = Md5Of("unique").Substring(1)
                    End Sub)
            Assert.StartsWith("Please enter a valid MD5 checksum.", app.ClickToMessage(app.Form.btnSwitchToPathSelection))
            Assert.True(app.ModeShown())
            ' An upper-case hash is accepted, so the match is case-insensitive. Only u.txt holds
            ' "unique".
            app.Run(Sub() app.Form.txtHash.Text = Md5Of("unique").ToUpper())
            app.Scan(root)
            Assert.Equal({"Duplicate of specified file:|" & Path.Combine(root, "u.txt")}, app.Rows())
        End Using
    End Sub

    <Fact>
    Public Sub Job5_FiltersKeepTheirExtensionsAndSkipLargeFiles()
        Dim root As String = AppRun.MakeTree("sub/a.mp3=m", "b.mp3=m", "sub/a.png=p", "b.png=p", "sub/a.txt=t", "b.txt=t")
        Using app As New AppRun
            ' With the music filter only the .mp3 pair is found, although the .png and .txt pairs
            ' are duplicates too.
            app.Scan(root, Sub() app.Form.btnMusic.Checked = True)
            Assert.Equal({Path.Combine(root, "sub", "a.mp3") & "|" & Path.Combine(root, "b.mp3")}, app.Rows())
            ' After a scan this menu item reads "Start Again" and returns to the mode panel, where
            ' Scan's first click on Next expects to begin.
            app.Run(Sub() app.Form.CancelScanToolStripMenuItem.PerformClick())
            app.Scan(root, Sub() app.Form.btnPictures.Checked = True)
            Assert.Equal({Path.Combine(root, "sub", "a.png") & "|" & Path.Combine(root, "b.png")}, app.Rows())
            Dim large As String = AppRun.MakeTree("sub/a.txt=t", "b.txt=t")
            For Each name As String In {"big1.bin", "big2.bin"}
                Using stream As New FileStream(Path.Combine(large, name), FileMode.Create)
                    ' 104857601 bytes is one byte over 100 × 1048576. The two files are of equal
                    ' length and unwritten, so they would pair with each other if they were read.
                    stream.SetLength(104857601)
                End Using
            Next
            app.Run(Sub() app.Form.CancelScanToolStripMenuItem.PerformClick())
            app.Scan(large, Sub()
                                app.Form.btnAllFiles.Checked = True
                                app.Form.boxLarge.Checked = True
                            End Sub)
            Assert.Equal({Path.Combine(large, "sub", "a.txt") & "|" & Path.Combine(large, "b.txt")}, app.Rows())
            ' Only a.txt and b.txt are counted, so the large files are skipped before they are
            ' counted.
            Assert.Equal("2 Files Scanned", app.Run(Function() app.Form.lb.Columns(0).Text))
        End Using
    End Sub

    <Fact>
    Public Sub Job6_AFolderThatDoesNotExistStartsNoScan()
        Using app As New AppRun
            app.Run(Sub()
                        app.Form.btnSwitchToPathSelection.PerformClick()
                        app.Form.txtPath.Text = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
                    End Sub)
            ' The expected text is the exact message that the program shows.
            Assert.Equal("The specified firectory does not exist.", app.ClickToMessage(app.Form.btnScan))
            ' The settings panel stays in front and the button keeps its text, so no scan has
            ' started.
            Assert.Equal(0, app.Run(Function() app.Form.Controls.GetChildIndex(app.Form.pnlSettings)))
            Assert.Equal("Scan for duplicates", app.Run(Function() app.Form.btnScan.Text))
        End Using
    End Sub

    <Fact>
    Public Sub Job7_CancelStopsTheScanAndStartAgainReturnsToTheModePanel()
        ' The scan blocks on the first of two empty pipes in the subfolder, which is scanned first,
        ' until the test opens both. After Cancel the other one is not read.
        Dim root As String = AppRun.MakeTree("a.txt=same", "b.txt=same", "sub/c.txt=other")
        ' One space-separated string serves as the arguments of mkfifo and rm, and of the shell
        ' line below.
        Dim pipes As String = Path.Combine(root, "sub", "pipe1") & " " & Path.Combine(root, "sub", "pipe2")
        Process.Start("mkfifo", pipes).WaitForExit()
        Using app As New AppRun
            app.Run(Sub()
                        app.Form.btnSwitchToPathSelection.PerformClick()
                        app.Form.txtPath.Text = root
                        app.Form.btnScan.PerformClick()
                        ' Cancel is clicked in the same Invoke as Scan, so it lands while the
                        ' worker is still blocked on the first pipe.
                        app.Form.CancelScanToolStripMenuItem.PerformClick()
                    End Sub)
            ' The Replace turns "p1 p2" into "exec 3<>p1 4<>p2". Opening each FIFO read-write does
            ' not block, and it lets the scan's blocked open return.
            Process.Start("sh", "-c ""exec 3<>" & pipes.Replace(" ", " 4<>") & """").WaitForExit()
            app.WaitForScan()
            ' Nothing is listed, so the cancelled scan added no rows, although a.txt and b.txt are
            ' duplicates.
            Assert.Empty(app.Rows())
            Assert.Equal("Start Again", app.Run(Function() app.Form.CancelScanToolStripMenuItem.Text))
            ' The pipes are removed so that the second scan reads only regular files.
            Process.Start("rm", pipes).WaitForExit()
            app.Scan(root)
            ' a.txt and b.txt make one row, and sub/c.txt is unique.
            Assert.Single(app.Rows())
            ' Start Again clears the list as well as bringing the mode panel to the front.
            app.Run(Sub() app.Form.CancelScanToolStripMenuItem.PerformClick())
            Assert.Empty(app.Rows())
            Assert.True(app.ModeShown())
        End Using
    End Sub

    <Fact>
    Public Sub Job8_ExportWritesTheRowsToANewLogFile()
        Dim root As String = AppRun.MakeTree("sub/a.txt=same", "b.txt=same")
        Dim logs As String = Path.Combine(AppRun.ProgramFolder, "Logs")
        Using app As New AppRun
            app.Scan(root)
            ' Logs may not exist yet if nothing has been logged or exported, so an empty list
            ' stands in for its files.
            Dim before As String() = If(Directory.Exists(logs), Directory.GetFiles(logs), New String() {})
            app.Run(Sub() app.Form.ExportResultsToolStripMenuItem.PerformClick())
            ' Except leaves the one file that the export created.
            Dim written As String = Directory.GetFiles(logs).Except(before).Single()
            ' Each row becomes one line of its subitems joined by tabs.
            Assert.Equal({Path.Combine(root, "sub", "a.txt") & vbTab & Path.Combine(root, "b.txt")}, File.ReadAllLines(written))
        End Using
    End Sub

    <Fact>
    Public Sub Job9_DeleteRightDeletesTheSelectedRowsFiles_AndLogsAFailure()
        ' Six equal files give five rows, each pairing sub/a.txt with one later file.
        Dim root As String = AppRun.MakeTree("sub/a.txt=same", "b.txt=same", "c.txt=same", "d.txt=same", "e.txt=same", "f.txt=same")
        Using app As New AppRun
            app.Scan(root)
            ' Four of the five rows are selected, so in any order a row that is deleted is followed by
            ' another selected one. A folder in the place of d.txt cannot be deleted as a file, and its
            ' row stays.
            File.Delete(Path.Combine(root, "d.txt"))
            ' A directory now sits at d.txt's path, so deleting it as a file fails.
            Directory.CreateDirectory(Path.Combine(root, "d.txt"))
            Dim logged As Long = AppRun.ErrorLogLength()
            app.Run(Sub()
                        For Each itm As ListViewItem In app.Form.lb.Items
                            ' Every row except c.txt's is selected, so b, d, e and f are to be
                            ' deleted.
                            itm.Selected = Not itm.SubItems(1).Text.EndsWith("c.txt")
                        Next
                        app.Form.btnDeleteR.PerformClick()
                    End Sub)
            ' The rows left are c.txt's, which was never selected, and d.txt's, whose delete
            ' failed.
            Assert.Equal({"c.txt", "d.txt"}.Select(Function(n) Path.Combine(root, "sub", "a.txt") & "|" & Path.Combine(root, n)), app.Rows().OrderBy(Function(r) r))
            Assert.False(File.Exists(Path.Combine(root, "b.txt")) OrElse File.Exists(Path.Combine(root, "e.txt")) OrElse File.Exists(Path.Combine(root, "f.txt")))
            ' The first file of each row is kept, and so is the unselected c.txt.
            Assert.True(File.Exists(Path.Combine(root, "sub", "a.txt")) AndAlso File.Exists(Path.Combine(root, "c.txt")))
            Assert.True(AppRun.ErrorLogLength() > logged)
        End Using
    End Sub

    <Fact>
    Public Sub Job10_OpenContainingFolderHandsTheFolderToExplorer_AndLogsAFailure()
        Dim root As String = AppRun.MakeTree("sub/a.txt=same", "b.txt=same")
        ' A recorder in the place of explorer.exe keeps the argument that it is given.
        Dim handed As String = Path.Combine(root, "handed")
        ' The script writes its first argument into the file "handed", so the test can read what
        ' the program passed.
        Dim bin As String = AppRun.MakeTree("explorer.exe=#!/bin/sh" & vbLf & "echo ""$1"" > """ & handed & """" & vbLf)
        Dim recorder As String = Path.Combine(bin, "explorer.exe")
        Process.Start("chmod", "+x " & recorder).WaitForExit()
        Dim path_before As String = Environment.GetEnvironmentVariable("PATH")
        ' The recorder's folder goes first in PATH, so a lookup of explorer.exe finds it before
        ' anything else.
        Environment.SetEnvironmentVariable("PATH", bin & Path.PathSeparator & path_before)
        Try
            Using app As New AppRun
                app.Scan(root)
                app.Run(Sub()
                            app.Form.lb.Items(0).Selected = True
                            app.Form.btnViewR.PerformClick()
                        End Sub)
                AppRun.WaitFor(Function() File.Exists(handed) AndAlso File.ReadAllText(handed).Length > 0)
                ' The first row is sub/a.txt|b.txt. The folder handed over is b.txt's, which is
                ' the root with a trailing separator.
                Assert.Equal(root & Path.DirectorySeparatorChar, File.ReadAllText(handed).TrimEnd())
                ' With no explorer.exe to start, the failure is logged.
                Dim logged As Long = AppRun.ErrorLogLength()
                ' PATH now names only a new empty folder, so explorer.exe cannot be found.
                Environment.SetEnvironmentVariable("PATH", AppRun.MakeTree())
                app.Run(Sub() app.Form.btnViewR.PerformClick())
                Assert.True(AppRun.ErrorLogLength() > logged)
            End Using
        Finally
            ' PATH is restored even when the test fails, because later tests run in the same
            ' process.
            Environment.SetEnvironmentVariable("PATH", path_before)
        End Try
    End Sub

    <Fact>
    Public Sub Job11_TranslationOfTheWindowAndTheMenuState()
        Dim language As String = Path.Combine(AppRun.ProgramFolder, "language.txt")
        ' The file is written before the window opens, since it is read when the window is
        ' translated.
        File.WriteAllLines(language, {"Cancel=Abbrechen", "Start Again=Neu beginnen", "Scan for duplicates=Suchen", "DuplicateFinder=Duplikate"})
        Try
            Dim root As String = AppRun.MakeTree("a.txt=same")
            Using app As New AppRun
                Assert.Equal("Duplikate", app.Run(Function() app.Form.Text))
                Assert.Equal("Suchen", app.Run(Function() app.Form.btnScan.Text))
                ' "Next" has no line in the file, so it keeps its English text.
                Assert.Equal("Next", app.Run(Function() app.Form.btnSwitchToPathSelection.Text))
                Assert.Equal("Abbrechen", app.Run(Function() app.Form.CancelScanToolStripMenuItem.Text))
                app.Scan(root)
                ' The menu item's text after the scan also goes through translation.
                Assert.Equal("Neu beginnen", app.Run(Function() app.Form.CancelScanToolStripMenuItem.Text))
                Assert.Equal("Suchen", app.Run(Function() app.Form.btnScan.Text))
                app.Run(Sub() app.Form.CancelScanToolStripMenuItem.PerformClick())
                Assert.True(app.ModeShown())
            End Using
        Finally
            ' The language file is deleted so that later tests see English text.
            File.Delete(language)
        End Try
    End Sub

    <Fact>
    Public Sub Job12_MarqueeShowsWhileAScanRuns()
        Dim root As String = AppRun.MakeTree("a.txt=same")
        Using app As New AppRun
            ' Only the form's direct controls are searched, for a visible progress bar in marquee
            ' style.
            Dim marquee As Func(Of Boolean) = Function() app.Run(Function() app.Form.Controls.OfType(Of ProgressBar).Any(Function(p) p.Visible AndAlso p.Style = ProgressBarStyle.Marquee))
            Assert.False(marquee())
            ' Read in the same call as the click, so that the scan's end is not handled first.
            Assert.True(app.Run(Function()
                                    app.Form.btnSwitchToPathSelection.PerformClick()
                                    app.Form.txtPath.Text = root
                                    app.Form.btnScan.PerformClick()
                                    Return marquee()
                                End Function))
            app.WaitForScan()
            ' Once the scan has ended, the marquee is hidden again.
            Assert.False(marquee())
        End Using
    End Sub

End Class
