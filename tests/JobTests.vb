' Backup, restore, the backup folder and the custom tab, through the stand-ins for reg, makecab
' and expand on the machine that stubs/machine.sh sets up.
Public Class JobTests
    ''' <summary>
    ''' The hive file that every test backs up and restores; with SystemDrive set to "C:" this is
    ''' "C:\Windows\System32\config\SAM".
    ''' </summary>
    Shared ReadOnly sam As String = Environment.GetEnvironmentVariable("SystemDrive") & "\Windows\System32\config\SAM"

    Shared Function StartIn(ByVal dir As String) As main
        ' Each call writes a fresh GUID-named temp folder plus the given subfolder into the stored
        ' setting before the form is created, so each test works in a folder of its own.
        MD.rbdir = Path.Combine(Path.GetTempPath, Guid.NewGuid.ToString("N")) & "\" & dir
        Return StartTests.Start()
    End Function

    ' Backs up, selects the backup and checks only SAM's file in it.
    Shared Sub BackupAndChoose(ByVal f As main)
        ' The backup leaves exactly one row in the restore list, and selecting that row on the
        ' restore tab fills LVfile with the hives recorded in its index.
        f.startbackup()
        f.TC.SelectedTab = f.TP2
        f.LVrestore.Items(0).Selected = True
        For Each row As ListViewItem In f.LVfile.Items
            ' The second "=" is a comparison, so only the SAM row ends up checked and every other
            ' row is unchecked.
            row.Checked = row.Text = "\REGISTRY\MACHINE\SAM"
        Next
    End Sub

    ''' <summary>
    ''' Runs once with cab compression and once with plain copies.
    ''' </summary>
    <Theory, InlineData(True), InlineData(False)>
    Public Sub BackupSavesTheCheckedHivesIntoADatedFolderWithAnIndex(ByVal cab As Boolean)
        Using f As main = StartIn("backups")
            f.CBcab.Checked = cab
            f.TBdesc.Text = "before the update"
            f.startbackup()
            ' Single fails unless the backup wrote exactly one .rtbak index; the fresh folder from
            ' StartIn makes that count exact.
            Dim index As String = Directory.GetFiles(MD.rbdir, "*.rtbak").Single
            Dim folder As String = Path.GetFileNameWithoutExtension(index)
            Assert.Matches("^\d{10}$", folder)
            Dim lines() As String = File.ReadAllLines(index)
            ' After the first line, which is skipped, the index holds the description and then the
            ' cab choice as Boolean text ("True" or "False"); the hive lines follow.
            Assert.Equal({"before the update", cab.ToString}, lines.Skip(1).Take(2))
            ' Eight rows are checked; BCD00000000 has no file and gets no line.
            Assert.Equal(7, lines.Length - 3)
            Assert.DoesNotContain(lines, Function(l) l.StartsWith("\REGISTRY\MACHINE\BCD00000000"))
            Dim saved As String = MD.rbdir & "\" & folder & "\4_SAM" & If(cab, ".cab", "")
            ' Each hive line is hive name, source path and saved path joined by "="; the saved
            ' path is kept relative to the backup folder and starts with "\" and the dated folder
            ' name.
            Assert.Contains("\REGISTRY\MACHINE\SAM=" & sam & "=\" & folder & "\4_SAM" & If(cab, ".cab", ""), lines)
            If cab Then
                Assert.Equal("MSCF", File.ReadAllText(saved).Substring(0, 4))
                ' When compressing, the cab is the only copy kept: it starts with the cabinet
                ' signature "MSCF", and the uncompressed file is gone.
                Assert.False(File.Exists(MD.rbdir & "\" & folder & "\4_SAM"))
            Else
                Assert.Equal(File.ReadAllBytes(sam), File.ReadAllBytes(saved))
            End If
            ' The reported size is the folder's total bytes divided by 1024 with the remainder
            ' dropped; 3000 bytes gives 2, so the status must end in " 2 KB".
            Dim kb As Long = New DirectoryInfo(MD.rbdir & "\" & folder).GetFiles.Sum(Function(fi) fi.Length) \ 1024
            Assert.EndsWith(" " & kb & " KB", f.SLb.Text)
            Assert.Equal(1000, f.PB.Value)
            Assert.Equal(folder, f.LVrestore.Items.Cast(Of ListViewItem).Single.Text)
        End Using
    End Sub

    <Fact>
    Public Sub RestoreListMarksMissingFoldersAndFilesRed()
        Using f As main = StartIn("backups")
            f.CBcab.Checked = False
            f.TBdesc.Text = "first"
            f.startbackup()
            Dim folder As String = f.LVrestore.Items(0).Text
            File.Delete(MD.rbdir & "\" & folder & "\4_SAM")
            ' The copied index names a folder that does not exist, while the original index keeps
            ' its folder and has only lost SAM's file.
            File.Copy(MD.rbdir & "\" & folder & ".rtbak", MD.rbdir & "\0001010000.rtbak")
            f.TC.SelectedTab = f.TP2
            f.Butrefresh.PerformClick()
            Dim rows = f.LVrestore.Items.Cast(Of ListViewItem).ToDictionary(Function(r) r.Text)
            Assert.Equal(Color.Red, rows("0001010000").ForeColor)
            ' A missing file inside a folder does not turn the folder's row red; only a missing
            ' folder does.
            Assert.NotEqual(Color.Red, rows(folder).ForeColor)
            Assert.Equal({"first", "False"}, {rows(folder).SubItems(2).Text, rows(folder).SubItems(3).Text})
            rows(folder).Selected = True
            Dim files = f.LVfile.Items.Cast(Of ListViewItem).ToDictionary(Function(r) r.Text)
            Assert.Equal(7, files.Count)
            Assert.Equal(sam, files("\REGISTRY\MACHINE\SAM").SubItems(1).Text)
            ' The file list turns the relative path from the index back into a full path under the
            ' backup folder.
            Assert.Equal(MD.rbdir & "\" & folder & "\4_SAM", files("\REGISTRY\MACHINE\SAM").SubItems(2).Text)
            Assert.Equal(Color.Red, files("\REGISTRY\MACHINE\SAM").ForeColor)
            ' A hive whose saved file is missing is shown red and left unchecked, while hives
            ' whose files are present stay checked.
            Assert.False(files("\REGISTRY\MACHINE\SAM").Checked)
            Assert.True(files("\REGISTRY\MACHINE\SYSTEM").Checked)
        End Using
    End Sub

    <Fact>
    Public Sub DeleteRemovesTheIndexAndTheFolder()
        Using f As main = StartIn("backups")
            BackupAndChoose(f)
            Dim folder As String = f.LVrestore.Items(0).Text
            f.Butdel.PerformClick()
            Assert.Empty(f.LVrestore.Items)
            Assert.False(File.Exists(MD.rbdir & "\" & folder & ".rtbak"))
            Assert.False(Directory.Exists(MD.rbdir & "\" & folder))
        End Using
    End Sub

    <Theory, InlineData(True), InlineData(False)>
    Public Sub RestoreStagesTheBackupAsTmpBesideTheHive(ByVal cab As Boolean)
        ' Clearing an old .tmp first ensures that the comparison below reads a file written by
        ' this restore.
        File.Delete(sam & ".tmp")
        Using f As main = StartIn("backups")
            f.CBcab.Checked = cab
            BackupAndChoose(f)
            f.startrestore()
            Assert.Equal(File.ReadAllBytes(sam), File.ReadAllBytes(sam & ".tmp"))
            Assert.Equal("Xong rồi , bạn cần khởi động lại", f.Slbrestore.Text)
            Assert.Equal(1000, f.PBrestore.Value)
        End Using
        File.Delete(sam & ".tmp")
    End Sub

    ' Answers the next message box with its default button, as Enter does.
    Shared Sub AnswerNextMessageBox()
        ' This is a Windows Forms timer, so it ticks on the UI thread while the modal box runs its
        ' own message loop; it must be started before the click that opens the box, because that
        ' click does not return until the box closes.
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               ' ToArray takes a snapshot first, because clicking the button
                               ' closes the box and changes OpenForms.
                               For Each box As Form In Application.OpenForms.Cast(Of Form).Where(Function(o) TypeOf o IsNot main AndAlso o.Visible).ToArray
                                   t.Stop()
                                   box.AcceptButton.PerformClick()
                               Next
                           End Sub
        t.Start()
    End Sub

    <Fact>
    Public Sub RestoreShowsWhyWindowsRefusesTheSwapWhenAnEarlierBakIsThere()
        ' The leftover .bak makes the hive swap fail, so both the restore tab and the custom
        ' restore must show the system message for error 183.
        File.WriteAllText(sam & ".bak", "before an earlier restore")
        Dim refused As String = New ComponentModel.Win32Exception(183).Message
        Try
            Using f As main = StartIn("backups")
                BackupAndChoose(f)
                f.startrestore()
                Assert.Equal(refused, f.Slbrestore.Text)
                f.TC.SelectedTab = f.TP3
                f.RB2.Checked = True
                f.LVcustom.Items.Cast(Of ListViewItem).Single(Function(r) r.Text = "\REGISTRY\MACHINE\SAM").Selected = True
                f.TB3.Text = sam
                f.Butcustom.PerformClick()
                Assert.Equal(refused, f.SLbcustom.Text)
            End Using
        Finally
            ' The Finally block removes the files even when an assertion fails, so later tests do
            ' not inherit them.
            File.Delete(sam & ".bak")
            File.Delete(sam & ".tmp")
        End Try
    End Sub

    ' With the check that Windows makes under a debugger, a control touched from another thread
    ' throws.
    <Theory, InlineData("startbackup"), InlineData("startrestore"), InlineData("startcustombackup")>
    Public Sub JobThreadsChangeTheFormOnlyOnItsOwnThread(ByVal job As String)
        Using f As main = StartIn("backups")
            BackupAndChoose(f)
            f.TC.SelectedTab = f.TP3
            f.LVcustom.Items(0).Selected = True
            f.TB2.Text = Path.GetTempFileName
            Dim failure As Exception = Nothing
            Dim thr As New Threading.Thread(Sub()
                                                Try
                                                    ' The job runs on a worker thread, and any exception
                                                    ' is kept so that it can be asserted on the test
                                                    ' thread.
                                                    CallByName(f, job, CallType.Method)
                                                Catch ex As Exception
                                                    failure = ex
                                                End Try
                                            End Sub)
            Control.CheckForIllegalCrossThreadCalls = True
            Try
                thr.Start()
                While thr.IsAlive
                    ' The form is pumped while the job runs, so its calls back to the UI thread
                    ' are handled; without this they would wait on a thread that is blocked in
                    ' this loop.
                    Application.DoEvents()
                End While
            Finally
                ' The check is turned off again so that later tests do not inherit it.
                Control.CheckForIllegalCrossThreadCalls = False
                File.Delete(sam & ".tmp")
            End Try
            Assert.Null(failure)
        End Using
    End Sub

    <Fact>
    Public Sub ApplyingAFolderStoresTheSettingAndReloadsTheList()
        Using f As main = StartIn("old")
            f.startbackup()
            Dim withbackup As String = MD.rbdir
            ' Points the setting at a folder that holds no backups, so the refresh must empty the
            ' list.
            MD.rbdir = withbackup & "\empty"
            f.TC.SelectedTab = f.TP2
            f.Butrefresh.PerformClick()
            Assert.Empty(f.LVrestore.Items)
            f.TBdir.Text = withbackup
            f.Butdirok.PerformClick()
            Assert.Equal(withbackup, StartTests.Setting.GetValue("registrybackup"))
            Assert.Single(f.LVrestore.Items)
            ' Moving the backups into a folder that does not exist yet.
            Dim folder As String = f.LVrestore.Items(0).Text
            f.TBdir.Text = withbackup & "\new"
            ' Moving the backups into a new folder opens a message box, which is answered with its
            ' default button.
            AnswerNextMessageBox()
            f.Butdirok.PerformClick()
            Assert.True(File.Exists(withbackup & "\new\" & folder & ".rtbak"))
            Assert.True(Directory.Exists(withbackup & "\new\" & folder))
            Assert.Single(f.LVrestore.Items)
        End Using
    End Sub

    <Fact>
    Public Sub CustomBackupReplacesAnExistingFile()
        Dim target As String = Path.GetTempFileName
        File.WriteAllText(target, "old")
        Using f As main = StartIn("custom")
            f.TC.SelectedTab = f.TP3
            f.LVcustom.Items.Cast(Of ListViewItem).Single(Function(r) r.Text = "\REGISTRY\MACHINE\SAM").Selected = True
            ' Selecting a row in the custom list fills TB1 with that hive's file path.
            Assert.Equal(sam, f.TB1.Text)
            f.TB2.Text = target
            f.startcustombackup()
            Assert.Equal(File.ReadAllBytes(sam), File.ReadAllBytes(target))
            Assert.Equal("Xong rồi", f.SLbcustom.Text)
        End Using
    End Sub

    <Fact>
    Public Sub CustomRestoreStagesTheChosenFile()
        ' The stale .tmp must be overwritten by the chosen file's content.
        File.WriteAllText(sam & ".tmp", "left by an earlier restore")
        Dim source As String = Path.GetTempFileName
        File.WriteAllText(source, "chosen hive")
        Using f As main = StartIn("custom")
            f.TC.SelectedTab = f.TP3
            f.RB2.Checked = True
            f.LVcustom.Items.Cast(Of ListViewItem).Single(Function(r) r.Text = "\REGISTRY\MACHINE\SAM").Selected = True
            f.TB3.Text = source
            f.Butcustom.PerformClick()
            Assert.Equal("chosen hive", File.ReadAllText(sam & ".tmp"))
            Assert.Equal("Xong rồi , bạn cần khởi động lại", f.SLbcustom.Text)
        End Using
        File.Delete(sam & ".tmp")
    End Sub
End Class
