Imports System.IO
Imports Microsoft.Win32

''' <summary>
''' Runs the settings window against the real registry and the shared Config. Stored values show in
''' the General tab, validating stores changes including the Run value, and cancelling leaves them
''' as they were. Saving after renames keeps one configuration section, and Lang files read key:text
''' lines. Because the state is shared, each test first sets what it needs.
''' </summary>
Public Class SettingsTests

    ''' <summary>
    ''' Reads the Run key directly rather than through ModuleRegistry, so the test sees what Write
    ''' really left; it gives Nothing when the value is absent.
    ''' </summary>
    Private Shared Function RunValue() As Object
        Using key As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\Microsoft\Windows\CurrentVersion\Run")
            Return key.GetValue("O-link")
        End Using
    End Function

    <Fact>
    Public Sub GeneralTabShowsAndStoresTheSettings()
        ' Known values are written first, because the LoadSettings call in OpenConfig reads them
        ' back from the registry into the form.
        ModuleRegistry.AutoStart = False
        ModuleRegistry.TopMost = True
        ModuleRegistry.SoftGestion = ""
        ModuleRegistry.SoftImage = ""
        ModuleRegistry.Lang = "francais"
        ModuleRegistry.Write()

        Using frm As FormConfig = OpenConfig()
            Assert.False(frm.chkAutostart.Checked)
            Assert.True(frm.chkTopmost.Checked)
            Assert.Equal("Francais", frm.cbLangs.SelectedItem)
        End Using

        Config.Sections.Add("Gestio", New ConfigSection("Gestio"))
        ' The form is built without OpenConfig, whose LoadSettings would replace Config and lose
        ' the section just added.
        Using frm As New FormConfig
            frm.Show()
            Application.DoEvents()
            frm.chkAutostart.Checked = True
            frm.chkTopmost.Checked = False
            frm.cbSoftImages.SelectedItem = "QuickVision"
            ' Index 1 is the first application; the list's first item is not one, as the Skip(1)
            ' further down also shows.
            frm.cbSoftGestion.SelectedIndex = 1
            frm.btValid.PerformClick()
        End Using
        ModuleRegistry.Read()
        Assert.True(ModuleRegistry.AutoStart)
        Assert.False(ModuleRegistry.TopMost)
        Assert.Equal("Gestio", ModuleRegistry.SoftGestion)
        Assert.Equal("QuickVision", ModuleRegistry.SoftImage)
        Assert.Equal(Application.ExecutablePath, RunValue())

        Using frm As FormConfig = OpenConfig()
            frm.chkAutostart.Checked = False
            ' Cancelling must leave the registry as it was, so AutoStart read back stays True.
            frm.btCancel.PerformClick()
        End Using
        ModuleRegistry.Read()
        Assert.True(ModuleRegistry.AutoStart)

        ModuleRegistry.AutoStart = False
        ' Write with AutoStart off deletes the Run value; the False argument means no error is
        ' raised when the value is already gone.
        ModuleRegistry.Write()
        Assert.Null(RunValue())
    End Sub

    <Fact>
    Public Sub ChoosingALanguageRelabelsTheWindowAndIsStored()
        ModuleRegistry.Lang = "francais"
        ModuleRegistry.Write()
        Using frm As FormConfig = OpenConfig()
            Assert.Equal("Ajouter", frm.btAjouter.Text)
            frm.cbLangs.SelectedItem = "English"
            Assert.Equal("Add", frm.btAjouter.Text)
            Assert.Equal("General", frm.TabPage1.Text)
            frm.btValid.PerformClick()
        End Using
        ModuleRegistry.Read()
        Assert.Equal("english", ModuleRegistry.Lang)
        ' French is restored so that later tests expecting French labels find it.
        ModuleRegistry.Lang = "francais"
        ModuleRegistry.Write()
    End Sub

    <Fact>
    Public Sub RenamingASavedApplicationTwiceKeepsOneEntry()
        Dim file As String = Path.GetTempFileName()
        Using frm As FormConfig = OpenConfig()
            Config = New ConfigFile(file)
            frm.TabControl1.SelectedIndex = 1
            frm.btAjouter.PerformClick()
            frm.txtNomSoft.Text = "Gestio"
            frm.txtDirSoft.Text = "C:\Gestio.exe"
            ' Each save after a rename replaces the section under the old name, so three saves
            ' leave one key in the file, the list and the combo box.
            frm.btEnreg.PerformClick()
            frm.txtNomSoft.Text = "Cabinet"
            frm.btEnreg.PerformClick()
            frm.txtNomSoft.Text = "Cabinet 2"
            frm.btEnreg.PerformClick()

            Assert.Equal({"Cabinet 2"}, Config.Sections.Keys.Cast(Of String))
            Assert.Equal("Cabinet 2", frm.lstUserApplications.Items.Cast(Of ListViewItem).Single().Text)
            Assert.Equal({"Cabinet 2"}, frm.cbSoftGestion.Items.Cast(Of ConfigSection).Skip(1).Select(Function(c) c.Name))

            ' Renaming onto a name in use replaces that application.
            frm.btAjouter.PerformClick()
            frm.txtNomSoft.Text = "Medi"
            frm.txtDirSoft.Text = "C:\Medi.exe"
            frm.btEnreg.PerformClick()
            frm.txtNomSoft.Text = "Cabinet 2"
            frm.btEnreg.PerformClick()
            Assert.Equal("C:\Medi.exe", Config.Sections("Cabinet 2")("path"))

            frm.cbSoftGestion.SelectedIndex = 1
            frm.btValid.PerformClick()
        End Using
        Dim read As New ConfigFile(file)
        read.Read()
        Assert.Equal({"Cabinet 2"}, read.Sections.Keys.Cast(Of String))

        ' The renamed application stays the chosen one after a restart.
        ModuleRegistry.Read()
        ' Config is set directly rather than through OpenConfig, which would load config.ini and
        ' then a fresh file over it.
        Config = read
        Using frm As New FormConfig
            frm.Show()
            Application.DoEvents()
            Assert.Equal("Cabinet 2", CType(frm.cbSoftGestion.SelectedItem, ConfigSection).Name)
        End Using
    End Sub

    <Fact>
    Public Sub LangReadsKeyTextLines()
        Dim file As String = Path.Combine(Path.GetTempPath(), "deutsch.txt")
        IO.File.WriteAllText(file, "url:http://x" & vbCrLf & "save:Sichern" & vbCrLf & ":skip" & vbCrLf & "save:Speichern" & vbCrLf)
        Dim l As New Lang(file)
        Assert.Equal("deutsch", l.Name)
        Assert.Equal("http://x", l("url"))
        Assert.Equal("Speichern", l("save"))
        Assert.Equal("#cancel#", l("cancel"))
        IO.File.WriteAllText(file, "save:Sichern" & vbLf & "cancel:Abbrechen" & vbLf)
        Dim lineFeeds As New Lang(file)
        Assert.Equal("Abbrechen", lineFeeds("cancel"))

        Dim missing As New Lang(Path.Combine(Path.GetTempPath(), "none", "absent.txt"))
        Assert.Equal("", missing.Name)
        Assert.Equal("#save#", missing("save"))
    End Sub

End Class
