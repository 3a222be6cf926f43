<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' The start, the language and the selection rule, on the machine that stubs/machine.sh sets up.
Public Class StartTests
    Shared ReadOnly drive As String = Environment.GetEnvironmentVariable("SystemDrive")

    Friend Shared Function Start() As main
        ' Showing the form raises its Load event, so the hive list and texts are filled before the
        ' test reads them.
        Dim f As New main
        f.Show()
        Return f
    End Function

    Shared Function Setting() As RegistryKey
        ' This is the same key that settingkey names; tests share it and the hive files, so
        ' parallel test runs are disabled for the assembly.
        Return Registry.CurrentUser.CreateSubKey("Software\VELDEDEX\RegToy")
    End Function

    <Fact>
    Public Sub StartListsTheHivesChecksThemAndStoresTheDefaultFolder()
        ' Passing False avoids an error when the value is already missing, so the start must
        ' create the default folder setting itself.
        Setting.DeleteValue("registrybackup", False)
        Using f As main = Start()
            Dim rows = f.LV.Items.Cast(Of ListViewItem).ToDictionary(Function(r) r.Text)
            Assert.Equal(8, rows.Count)
            Assert.False(rows.ContainsKey("\REGISTRY\MACHINE\HARDWARE"))
            Assert.False(rows.ContainsKey("\REGISTRY\MACHINE\DRIVERS"))
            Dim sam As ListViewItem = rows("\REGISTRY\MACHINE\SAM")
            Assert.Equal(drive & "\Windows\System32\config\SAM", sam.SubItems(1).Text)
            Assert.Equal("12", sam.SubItems(2).Text)
            ' BCD00000000 has no file behind it, so its row is red, yet it is still listed and
            ' checked.
            Assert.Equal(Color.Red, rows("\REGISTRY\MACHINE\BCD00000000").ForeColor)
            Assert.NotEqual(Color.Red, sam.ForeColor)
            Assert.All(rows.Values, Sub(r) Assert.True(r.Checked))
            ' With no stored folder, the start saves a RegistryBackup folder beside the program's
            ' assembly.
            Assert.Equal(Path.GetDirectoryName(GetType(main).Assembly.Location) & "\RegistryBackup", Setting.GetValue("registrybackup"))
            Assert.Equal(8, f.LVcustom.Items.Count)
        End Using
    End Sub

    <Fact>
    Public Sub LanguageSettingLoadsTheEnglishTexts()
        Setting.SetValue("Language", "English")
        Try
            Using f As main = Start()
                Assert.Equal("Back up", f.TP1.Text)
                Assert.Equal("Size KB", f.LV.Columns(2).Text)
                Assert.Equal("Do the chosen job", f.Butcustom.Text)
                Assert.Equal("Browse", f.Butdirsl.Text)
                Assert.Equal("Description", f.LVrestore.Columns(2).Text)
                Assert.Equal("Path", f.Lb3.Text)
            End Using
        Finally
            ' Deleting the value in Finally lets later tests start with the default texts.
            Setting.DeleteValue("Language")
        End Try
    End Sub

    <Fact>
    Public Sub ManualCheckAfterLoadingPicksTheCustomChoice()
        Using f As main = Start()
            Assert.True(f.RBtype1.Checked)
            ' Unchecking any row after the form has loaded switches the choice from RBtype1 to
            ' RBtype2.
            f.LV.Items(1).Checked = False
            Assert.True(f.RBtype2.Checked)
        End Using
    End Sub
End Class
