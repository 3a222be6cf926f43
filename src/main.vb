' Backs up the registry hives listed under the hivelist key by running reg save into a folder
' named after the current minute, optionally packing each file with makecab. It restores them by
' copying or expanding a saved file beside the live hive and handing both names to RegReplaceKey.
' On load the form fills three lists: hives from the registry, backups from the *.rtbak index
' files in the backup folder, and a copy of the hive list for single-hive work. Each backup's
' index file holds time, description and the compression flag, then one name=hive path=relative
' file line per hive, which the restore view parses back. Long jobs run on their own threads and
' reach controls only through onui, and a chosen language file replaces control texts and the
' message table in a fixed order.
Imports Microsoft.Win32
Imports System.Threading
Imports System.IO


''' <summary>
''' The backup folder path rbdir is shared by every loader and job; it changes only through
''' Butdirok, which then reloads the restore list.
''' </summary>
Public Class main

    Private Sub Butdirsl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Butdirsl.Click
        If FBD.ShowDialog <> Windows.Forms.DialogResult.Cancel Then
            TBdir.Text = FBD.SelectedPath
        End If
    End Sub

    ''' <summary>
    ''' Order matters here: loadlvcustom copies the rows that loadlv makes, and loadeditem stays
    ''' False while rows are added so LV_ItemCheck does not switch the choice to RBtype2.
    ''' </summary>
    Private Sub main_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        MD.SetProcessWorkingSetSize()
        Me.Icon = My.Resources.backupregistry
        currentdir = My.Application.Info.DirectoryPath
        ' When the stored setting is absent, the lookup returns the "RTnothing" default and the
        ' folder becomes RegistryBackup under the program's own folder.
        If getvalue(settingkey, "registrybackup", "RTnothing") = "RTnothing" Then rbdir = currentdir & "\RegistryBackup"
        TBdir.Text = rbdir
        loadeditem = False
        loadlv()
        loadeditem = True
        ' Setting RBtype1 runs its handler, which checks every hive row, including those whose
        ' file was not found.
        RBtype1.Checked = True
        loadlvrestore()
        loadlvcustom()


        ' A missing language file or section ends in an exception whose message is shown, and the
        ' form keeps its built-in texts.
        If language <> "Việt Nam" Then
            Try
                loadlanguage()
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
        End If
 
    End Sub
    ''' <summary>
    ''' Messages found by index: 0 is the warning before a job, 1 to 5 are status lines with {0}
    ''' replaced by a path or size, 6 and 8 are completion texts, 7 is the move prompt. loadlanguage
    ''' overwrites them in this same order.
    ''' </summary>
    Dim str() As String = New String() {"Bạn nên đóng tất cả các chương trình khác trước khi tiếp tục", "Đang sao lưu tập tin" & xd & "{0}", "Đang nén tập tin" & xd & "{0}", "Xong rồi , kích thước toàn bộ là {0} KB", "Đang giải nén tập tin" & xd & "{0}", "Đang sao chép tập tin" & xd & "{0}", "Xong rồi , bạn cần khởi động lại", "Thư mục hiện tại có chứa tập tin sao lưu" & xd & "Bạn có muốn chuyển nó đến thư mục mới không ?", "Xong rồi"}
    ''' <summary>
    ''' Guards LV_ItemCheck so that checks made by code, not by the user, leave the selection mode
    ''' alone.
    ''' </summary>
    Dim loadeditem As Boolean
    ''' <summary>
    ''' Each hivelist value maps a hive name such as \REGISTRY\MACHINE\SAM to a device path; rows
    ''' get the name, a drive-letter path and the size in KB, and only paths on a HarddiskVolume
    ''' device are listed.
    ''' </summary>
    Sub loadlv()

        Dim sd As String = Environment.GetEnvironmentVariable("SystemDrive")
        Dim hivelistkey As RegistryKey = Registry.LocalMachine.OpenSubKey("SYSTEM\CurrentControlSet\Control\hivelist")

        For Each ValueName In hivelistkey.GetValueNames
            Dim hivepath As String = hivelistkey.GetValue(ValueName)
            If hivepath.Length = 0 Then Continue For
            If hivepath.StartsWith("\Device\HarddiskVolume") = False Then
                Continue For
            Else
                ' "\Device\HarddiskVolume" is 22 characters. The volume number is then cut at the
                ' next backslash and the system drive (the SystemDrive variable) is put in its
                ' place, e.g. "\Device\HarddiskVolume2\Windows\System32\config\SAM" becomes
                ' "C:\Windows\System32\config\SAM" when SystemDrive is "C:".
                hivepath = hivepath.Substring(22)
                hivepath = hivepath.Substring(hivepath.IndexOf("\"))
                hivepath = sd & hivepath
                Dim size As String
                Dim lvi As ListViewItem = LV.Items.Add(ValueName)
                lvi.SubItems.Add(hivepath)
                If File.Exists(hivepath) Then
                    lvi.Checked = True
                    size = My.Computer.FileSystem.GetFileInfo(hivepath).Length
                    ' The length becomes a String and is then divided as a Double, so a
                    ' 262144-byte hive shows "256" and a 1000-byte one "0.9765625".
                    lvi.SubItems.Add(size / 1024)
                Else
                    lvi.SubItems.Add("")
                    lvi.ForeColor = Color.Red
                    lvi.Checked = False
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Lists every *.rtbak file in the backup folder, top level only, taking its first three lines
    ''' as time, description and compression flag, in the order startbackup writes them.
    ''' </summary>
    Sub loadlvrestore()

        LVrestore.Items.Clear()
        If Directory.Exists(rbdir) = False Then Exit Sub
        For Each rtfile As String In My.Computer.FileSystem.GetFiles(rbdir, FileIO.SearchOption.SearchTopLevelOnly, "*.rtbak")
            Dim lvi As ListViewItem
            Dim sr As StreamReader = File.OpenText(rtfile)
            ' The row text is the lowercased file name without extension, which is also the name
            ' of the folder that holds that backup's hive files.
            lvi = LVrestore.Items.Add(Path.GetFileName(rtfile).ToLower.Replace(".rtbak", ""))
            lvi.SubItems.Add(sr.ReadLine)
            lvi.SubItems.Add(sr.ReadLine)
            lvi.SubItems.Add(sr.ReadLine)
            sr.Close()
            ' Red marks an index whose matching data folder is gone.
            If Directory.Exists(rbdir & "\" & lvi.Text) = False Then lvi.ForeColor = Color.Red
        Next
    End Sub
    ''' <summary>
    ''' Copies name, path and size from the hive list as they stand after loadlv, so a missing hive
    ''' shows an empty size here too.
    ''' </summary>
    Sub loadlvcustom()
        For Each lvi As ListViewItem In LV.Items
            Dim newlvi As ListViewItem
            newlvi = LVcustom.Items.Add(lvi.Text)
            newlvi.SubItems.Add(lvi.SubItems(1).Text)
            newlvi.SubItems.Add(lvi.SubItems(2).Text)
        Next lvi
    End Sub

    ''' <summary>
    ''' Keeps only the last path segment under the root, e.g. "\REGISTRY\MACHINE\SAM" gives
    ''' "HKLM\SAM"; any other prefix gives "", leaving reg save without a key name.
    ''' </summary>
    Function getkeyname(ByVal s As String) As String
        If s.StartsWith("\REGISTRY\MACHINE\") = True Then Return "HKLM\" & s.Substring(s.LastIndexOf("\") + 1)
        If s.StartsWith("\REGISTRY\USER\") = True Then Return "HKU\" & s.Substring(s.LastIndexOf("\") + 1)
        Return ""
    End Function
    ''' <summary>
    ''' Choosing the full backup checks every row; loadeditem is cleared around the loop so the
    ''' resulting ItemCheck events do not flip the choice straight back to RBtype2.
    ''' </summary>
    Private Sub RBtype1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBtype1.CheckedChanged
        loadeditem = False
        If RBtype1.Checked Then
            For Each lvi As ListViewItem In LV.Items
                lvi.Checked = True
            Next
        End If
        loadeditem = True
    End Sub
    Private Sub Butdirok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Butdirok.Click
        Dim temp As String = TBdir.Text
        If temp <> rbdir Then
            ' Each index file and its same-named folder are moved only with the user's consent, into
            ' the new folder, made first if need be. The folder path changes either way.
            If Directory.Exists(rbdir) AndAlso Directory.GetFiles(rbdir, "*.rtbak").Length > 0 AndAlso MessageBox.Show(str(7), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                Directory.CreateDirectory(temp)
                For Each fi As String In Directory.GetFiles(rbdir, "*.rtbak")
                    Dim filename As String = Path.GetFileName(fi)
                    Dim noextname As String = Path.GetFileNameWithoutExtension(fi)
                    File.Move(fi, temp & "\" & filename)
                    If Directory.Exists(rbdir & "\" & noextname) Then Directory.Move(rbdir & "\" & noextname, temp & "\" & noextname)
                Next
            End If
            rbdir = temp
            loadlvrestore()
        End If

    End Sub
    ''' <summary>
    ''' A check the user changes by hand turns the backup into a custom selection.
    ''' </summary>
    Private Sub LV_ItemCheck(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles LV.ItemCheck
        If loadeditem Then RBtype2.Checked = True
    End Sub
    ''' <summary>
    ''' Nothing starts unless at least one hive is checked and the user confirms the warning.
    ''' </summary>
    Private Sub Butbackup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Butbackup.Click
        If LV.CheckedItems.Count > 0 Then
            If MessageBox.Show(str(0), "", MessageBoxButtons.OKCancel, MessageBoxIcon.Information) = Windows.Forms.DialogResult.OK Then
                Dim thr As New Thread(AddressOf startbackup)
                thr.Start()
            End If
        End If
    End Sub

    ' startbackup, startrestore and startcustombackup run on threads of their own, so they read
    ' and change the controls through these, on the thread that made the form; once the window is
    ' closed, the job goes on by itself.
    Sub onui(ByVal job As MethodInvoker)
        If IsHandleCreated Then Invoke(job) Else job()
    End Sub
    ''' <summary>
    ''' Returns a value read on the form's thread, converted from the Object that Invoke gives back.
    ''' </summary>
    Function onui(Of T)(ByVal job As Func(Of T)) As T
        If IsHandleCreated Then Return Invoke(job)
        Return job()
    End Function

    ''' <summary>
    ''' Writes each checked hive into a new folder and records it in the matching .rtbak index; a
    ''' hive whose file does not appear after reg save gets no index line but still advances the
    ''' step.
    ''' </summary>
    Sub startbackup()
        onui(Sub() Me.TopMost = True)
        onui(Sub() PB.Value = 0)
        ' Integer division, so with a maximum of 100 and 3 hives the step is 33 and the end value
        ' is 99.
        onui(Sub() PB.Step = PB.Maximum \ LV.CheckedItems.Count)
        If Directory.Exists(rbdir) = False Then Directory.CreateDirectory(rbdir)
        Dim t As Date = My.Computer.Clock.LocalTime
        ' Two-digit year, then month, day, hour and minute, each padded to two digits, giving ten
        ' digits; a second backup in the same minute reuses the folder and recreates the index
        ' file.
        Dim dirname As String = t.Year.ToString.Substring(2) & t.Month.ToString.PadLeft(2, "0") & t.Day.ToString.PadLeft(2, "0") & t.Hour.ToString.PadLeft(2, "0") & t.Minute.ToString.PadLeft(2, "0")
        Directory.CreateDirectory(rbdir & "\" & dirname)
        Dim sw As StreamWriter = File.CreateText(rbdir & "\" & dirname & ".rtbak")
        sw.WriteLine(t.ToString)
        sw.WriteLine(TBdesc.Text) 'description
        sw.WriteLine(CBcab.Checked) 'cab
        Dim path1 As String = rbdir & "\" & dirname
        Dim count As Integer
        ' The checked rows are copied to an array on the form's thread so the loop does not
        ' enumerate the control's collection from this thread.
        For Each lvi As ListViewItem In onui(Function() LV.CheckedItems.Cast(Of ListViewItem).ToArray)
            count += 1
            ' The running number keeps two hives with the same file name from colliding, giving
            ' names like 1_SAM and 2_SAM.
            Dim path2 As String = path1 & "\" & count & "_" & Path.GetFileName(lvi.SubItems(1).Text)
            onui(Sub() SLb.Text = str(1).Replace("{0}", lvi.SubItems(1).Text))
            ' Shell waits for reg save to exit, so the File.Exists check below sees the finished
            ' file.
            Shell("reg save " & getkeyname(lvi.Text) & " """ & path2 & """", AppWinStyle.Hide, True)
            If File.Exists(path2) Then
                If CBcab.Checked Then
                    onui(Sub() SLb.Text = str(2).Replace("{0}", path2))
                    Shell("makecab.exe """ & path2 & """ """ & path2 & ".cab""", AppWinStyle.Hide, True)
                    File.Delete(path2)
                    path2 &= ".cab"
                End If
                ' Stored relative to the backup folder so the index still resolves after Butdirok
                ' moves the whole set elsewhere.
                Dim path2re As String = "\" & dirname & "\" & Path.GetFileName(path2)
                sw.WriteLine(lvi.Text & "=" & lvi.SubItems(1).Text & "=" & path2re)
            End If
            onui(AddressOf PB.PerformStep)
        Next lvi
        sw.Close()
        Dim dirsize As Integer
        ' Size is summed over the files directly in the new folder and reported in whole KB by
        ' integer division.
        For Each fi As FileInfo In My.Computer.FileSystem.GetDirectoryInfo(rbdir & "\" & dirname).GetFiles
            dirsize += fi.Length
        Next fi
        onui(Sub() SLb.Text = str(3).Replace("{0}", dirsize \ 1024))
        onui(AddressOf loadlvrestore)
        onui(Sub() Me.TopMost = False)
    End Sub

    ''' <summary>
    ''' Parses the selected index: after the three header lines each line splits at its first and
    ''' last "=", e.g. "\REGISTRY\MACHINE\SAM=C:\Windows\System32\config\SAM=\&lt;folder&gt;\1_SAM"
    ''' gives the name, the hive path, and the current backup folder plus the relative file.
    ''' </summary>
    Private Sub LVrestore_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LVrestore.SelectedIndexChanged
        LVfile.Items.Clear()
        If LVrestore.SelectedItems.Count > 0 Then
            Dim sr As StreamReader = File.OpenText(rbdir & "\" & LVrestore.SelectedItems(0).Text & ".rtbak")
            Dim cab As Boolean
            sr.ReadLine()
            sr.ReadLine()
            sr.ReadLine()
            cab = LVrestore.SelectedItems(0).SubItems(3).Text
            While sr.EndOfStream = False
                Dim st As String = sr.ReadLine()
                Dim firstindex As Integer = st.IndexOf("=")
                Dim lastindex As Integer = st.LastIndexOf("=")
                Dim vrname As String = st.Substring(0, firstindex)
                Dim vrpath As String = st.Substring(firstindex + 1, lastindex - firstindex - 1)
                Dim vrbak As String = rbdir & st.Substring(lastindex + 1)
                Dim lvi As ListViewItem = LVfile.Items.Add(vrname)
                lvi.SubItems.Add(vrpath)
                lvi.SubItems.Add(vrbak)
                ' Rows whose saved file is gone are shown red and left unchecked so they are
                ' skipped by default.
                If File.Exists(vrbak) Then
                    lvi.Checked = True
                Else
                    lvi.ForeColor = Color.Red
                    lvi.Checked = False
                End If
            End While
            sr.Close()
        End If
    End Sub
    Private Sub Butrestore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Butrestore.Click
        If LVfile.CheckedItems.Count > 0 Then
            Dim thr As New Thread(AddressOf startrestore)
            thr.Start()
        End If
    End Sub
    ''' <summary>
    ''' For each checked row, the saved file is expanded or copied to a .tmp beside the live hive,
    ''' then passed with a .bak name beside it to RegReplaceKey; the completion text stays unless a
    ''' call returns a nonzero code.
    ''' </summary>
    Sub startrestore()
        SetPrivileges()
        onui(Sub() PBrestore.Value = 0)
        onui(Sub() PBrestore.Step = PBrestore.Maximum \ LVfile.CheckedItems.Count)
        ' Done, unless Windows refuses a swap, e.g. when the .bak of an earlier restore is still
        ' there; then its reason is shown.
        Dim status As String = str(6)
        For Each lvi As ListViewItem In onui(Function() LVfile.CheckedItems.Cast(Of ListViewItem).ToArray)
            Dim orgname As String = lvi.SubItems(1).Text & ".bak"
            Dim tempname As String = lvi.SubItems(1).Text & ".tmp"
            Dim aimfile As String = lvi.SubItems(2).Text
            If aimfile.ToLower.EndsWith(".cab") Then
                onui(Sub() Slbrestore.Text = str(4).Replace("{0}", aimfile))
                ' Repaints the form so the new status text shows before the blocking expand or
                ' copy.
                onui(AddressOf Update)
                Shell("expand.exe """ & aimfile & """ """ & tempname & """", AppWinStyle.Hide, True)
            Else
                onui(Sub() Slbrestore.Text = str(5).Replace("{0}", aimfile))
                onui(AddressOf Update)
                File.Copy(aimfile, tempname, True)
            End If
            Dim hive As Integer = OpenRegistryKey(lvi.Text)
            Dim result As Integer = RegReplaceKey(hive, Nothing, tempname, orgname)
            ' Only the last failing hive's message survives to the status line.
            If result <> 0 Then status = New ComponentModel.Win32Exception(result).Message
            onui(AddressOf PBrestore.PerformStep)
        Next lvi
        onui(Sub() Slbrestore.Text = status)
    End Sub

    ''' <summary>
    ''' Deletes the selected index file and its data folder with all contents, then the row, without
    ''' asking.
    ''' </summary>
    Private Sub Butdel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Butdel.Click
        If LVrestore.SelectedItems.Count > 0 Then
            Dim lvi As ListViewItem = LVrestore.SelectedItems(0)
            File.Delete(rbdir & "\" & lvi.Text & ".rtbak")
            If Directory.Exists(rbdir & "\" & lvi.Text) Then Directory.Delete(rbdir & "\" & lvi.Text, True)
            lvi.Remove()
        End If
    End Sub

    Private Sub Butrefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Butrefresh.Click
        loadlvrestore()
    End Sub

    ''' <summary>
    ''' Only one path box is editable: TB3 for restoring from a file when RB2 is on, TB2 for the
    ''' save target otherwise.
    ''' </summary>
    Private Sub RB2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RB2.CheckedChanged
        If RB2.Checked Then
            TB2.Enabled = False
            TB3.Enabled = True
        Else
            TB2.Enabled = True
            TB3.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' The save dialog fills the backup target and the open dialog the restore source, matching the
    ''' boxes RB2 enables.
    ''' </summary>
    Private Sub Butcustomsl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Butcustomsl.Click
        If RB1.Checked Then
            If SFD.ShowDialog <> Windows.Forms.DialogResult.Cancel Then
                TB2.Text = SFD.FileName
            End If
        Else
            If OFD.ShowDialog <> Windows.Forms.DialogResult.Cancel Then
                TB3.Text = OFD.FileName
            End If
        End If
    End Sub

    Private Sub LVcustom_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LVcustom.SelectedIndexChanged
        If LVcustom.SelectedItems.Count > 0 Then
            TB1.Text = LVcustom.SelectedItems(0).SubItems(1).Text
        Else
            TB1.Clear()
        End If
    End Sub

    ''' <summary>
    ''' With RB1 the selected hive is saved to TB2 on a worker thread after confirmation; otherwise
    ''' the file in TB3 is put in place of the hive named in TB1 right here on the form's thread.
    ''' </summary>
    Private Sub Butcustom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Butcustom.Click
        If RB1.Checked Then
            If LVcustom.SelectedItems.Count > 0 Then
                If MessageBox.Show(str(0), "", MessageBoxButtons.OKCancel, MessageBoxIcon.Information) = Windows.Forms.DialogResult.OK Then
                    Dim thr As New Thread(AddressOf startcustombackup)
                    thr.Start()
                End If
            End If
        Else
            If LVcustom.SelectedItems.Count > 0 Then
                SetPrivileges()
                Dim vrname As String = TB1.Text
                Dim orgname As String = vrname & ".bak"
                Dim tempname As String = vrname & ".tmp"
                Dim aimfile As String = TB3.Text
                ' Copied unchanged, with no .cab expansion, so the chosen file must already be a
                ' plain hive file.
                File.Copy(aimfile, tempname, True)
                Dim hive As Integer = OpenRegistryKey(LVcustom.SelectedItems(0).Text)
                Dim result As Integer = RegReplaceKey(hive, Nothing, tempname, orgname)
                SLbcustom.Text = If(result = 0, str(6), New ComponentModel.Win32Exception(result).Message)
            End If
        End If
    End Sub
    ''' <summary>
    ''' An existing file at the target path is deleted first; if that fails, the exception text is
    ''' shown and reg save is not run.
    ''' </summary>
    Sub startcustombackup()
        onui(Sub() SLbcustom.Text = str(1).Replace("{0}", TB1.Text))
        onui(AddressOf Update)
        If File.Exists(TB2.Text) Then
            Try
                File.Delete(TB2.Text)
            Catch ex As Exception
                onui(Sub() SLbcustom.Text = ex.ToString)
                Exit Sub
            End Try
        End If
        Shell("reg save " & getkeyname(onui(Function() LVcustom.SelectedItems(0).Text)) & " """ & TB2.Text & """", AppWinStyle.Hide, True)
        onui(Sub() SLbcustom.Text = str(8))


    End Sub


    ''' <summary>
    ''' The value under the current user's key, or "Việt Nam" when the key or the Language value is
    ''' missing; any other value makes main_Load call loadlanguage.
    ''' </summary>
    Public ReadOnly Property language() As String
        Get
            Dim result As String = "Việt Nam"
            Dim register As RegistryKey = Registry.CurrentUser.OpenSubKey("SOFTWARE\VELDEDEX\Regtoy")
            If register Is Nothing Then Return result
            result = register.GetValue("Language", "Việt Nam")
            Return result
        End Get
    End Property
    ''' <summary>
    ''' Reads Language\&lt;language&gt;.txt line by line, so line order in the file must match the
    ''' order of targets here exactly.
    ''' </summary>
    Public Sub loadlanguage()
        Dim sr As StreamReader = File.OpenText(My.Application.Info.DirectoryPath & "\Language\" & language & ".txt")
        ' If the section header never appears, ReadLine returns Nothing at the end and ToUpper
        ' throws, which main_Load catches and shows.
        Do Until sr.ReadLine.ToUpper = "[BACKUP REGISTRY]"
        Loop
        sr.ReadLine()
        ' After one skipped line, the next 19 lines go to these controls and columns in turn
        ' through their Text property; "{ENTER}" becomes xd, as in the built-in strings.
        For Each o In New Object() {GBdir, TP1, Lb1, RBtype1, RBtype2, LV.Columns(2), CBcab, Butbackup, SLb, TP2, LVrestore.Columns(1), LVrestore.Columns(3), LVfile.Columns(2), Butrestore, TP3, Lb2, RB1, RB2, Butcustom}
            o.text = sr.ReadLine.Replace("{ENTER}", xd)
        Next
        ' The following lines replace the message table entry by entry, 9 lines for 9 entries.
        For i As Integer = 0 To str.Length - 1
            str(i) = sr.ReadLine.Replace("{ENTER}", xd)
        Next
        ' Both other status labels start with the same text the first one got.
        Slbrestore.Text = SLb.Text
        SLbcustom.Text = SLb.Text
        sr.Close()
        ' genwd(0) is the first line after "[GENERAL WORD]", so genwd(12) is the thirteenth.
        Dim genwd() As String = loadgeneralword()
        Butdirsl.Text = genwd(12)
        Butdirok.Text = genwd(13)
        LV.Columns(0).Text = genwd(0)
        LV.Columns(1).Text = genwd(18)

        Lbdesc.Text = genwd(20)
        LVrestore.Columns(0).Text = genwd(0)
        LVrestore.Columns(2).Text = genwd(20)
        Butrefresh.Text = genwd(17)
        Butdel.Text = genwd(6)
        LVfile.Columns(0).Text = genwd(0)
        LVfile.Columns(1).Text = genwd(18)
        LVcustom.Columns(0).Text = genwd(0)
        LVcustom.Columns(1).Text = genwd(18)
        LVcustom.Columns(2).Text = LV.Columns(2).Text
        Lb3.Text = genwd(18)
        Butcustomsl.Text = genwd(12)

    End Sub
    ' The words shared by the language file's sections, one a line from "[GENERAL WORD]" to the
    ' end of the file.
    Function loadgeneralword() As String()
        Dim sr As StreamReader = File.OpenText(My.Application.Info.DirectoryPath & "\Language\" & language & ".txt")
        Do Until sr.ReadLine.ToUpper = "[GENERAL WORD]"
        Loop
        ' Removing CR before splitting on LF handles both line-ending styles; a trailing newline
        ' adds an empty last entry.
        Dim genwd() As String = sr.ReadToEnd.Replace(vbCr, "").Split(vbLf)
        sr.Close()
        Return genwd
    End Function
End Class
