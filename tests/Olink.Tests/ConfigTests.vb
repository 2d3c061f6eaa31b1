Imports System.IO

''' <summary>
''' Checks that a ConfigFile written to disk reads back its top-level fields and sections, with
''' either CRLF or LF line ends. It also checks that the link type picked in the settings window is
''' saved and colours the folder box.
''' </summary>
Public Class ConfigTests

    <Fact>
    Public Sub WrittenConfigurationReadsBack()
        Dim file As String = Path.GetTempFileName()
        Dim written As New ConfigFile(file)
        written.Fields.Add("version", "2")
        For Each name As String In {"Gestio", "Medi"}
            Dim section As New ConfigSection(name)
            section.Fields.Add("path", "C:\" & name & ".exe")
            section.Fields.Add("name", "Edit" & SEP_INFOS & "1")
            written.Sections.Add(name, section)
        Next
        ' After reading back, the test expects two sections, so a section holding no fields does
        ' not come back.
        written.Sections.Add("nolink", New ConfigSection("nolink"))
        written.Write()

        Dim read As New ConfigFile(file)
        read.Read()
        Assert.Equal("2", read.Fields("version"))
        Assert.Equal(2, read.Sections.Count)
        Assert.Equal("C:\Medi.exe", CType(read.Sections("Medi"), ConfigSection)("path"))
        Assert.Equal("Edit" & SEP_INFOS & "1", CType(read.Sections("Gestio"), ConfigSection)("name"))

        ' The file is rewritten with LF-only line ends, to show that Read also splits lines on a
        ' bare LF.
        IO.File.WriteAllText(file, "version=3" & vbLf & "[Medi]" & vbLf & "path=C:\Medi.exe" & vbLf)
        Dim unix As New ConfigFile(file)
        unix.Read()
        Assert.Equal("3", unix.Fields("version"))
        Assert.Equal("C:\Medi.exe", CType(unix.Sections("Medi"), ConfigSection)("path"))
    End Sub

    <Fact>
    Public Sub SavedLinkTypeAndColoursFollowThePickedItem()
        Using frm As FormConfig = OpenConfig()
            frm.TabControl1.SelectedIndex = 1
            frm.btAjouter.PerformClick()
            frm.txtNomSoft.Text = "Gestio"
            frm.txtDirSoft.Text = "C:\Gestio.exe"

            ' Picking the id type stores "id" and turns txtDossier red; picking the name type
            ' further down stores "name" and gives back the Control colour.
            frm.cbLinkTypes.SelectedItem = Language("link_type_id")
            frm.btEnreg.PerformClick()
            Assert.Equal("id", Config.Sections("Gestio")("link_type"))
            Assert.Equal(Color.Red, frm.txtDossier.BackColor)

            frm.cbLinkTypes.SelectedItem = Language("link_type_name")
            frm.btEnreg.PerformClick()
            Assert.Equal("name", Config.Sections("Gestio")("link_type"))
            Assert.Equal(SystemColors.Control, frm.txtDossier.BackColor)
        End Using
    End Sub

End Class
