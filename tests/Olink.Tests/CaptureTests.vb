''' <summary>
''' Drags the settings window's crosshair onto a control of a form that plays the management
''' program. It checks that getContent and the test dialog follow the stored window path to that
''' control's current text, and that they give the default or the link error when nothing fits.
''' </summary>
Public Class CaptureTests

    ''' <summary>
    ''' Drags the crosshair of the settings window onto a point of the screen and releases it.
    ''' </summary>
    Private Shared Sub Capture(ByVal frm As FormConfig, ByVal target As Point)
        ' One set of args, at 0,0, serves all three events, so the drop point is given only
        ' through Cursor.Position, which is set between the press and the move.
        Dim args As New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)
        Raise(frm.PictureBox1, "OnMouseDown", args)
        Cursor.Position = target
        Raise(frm.PictureBox1, "OnMouseMove", args)
        Raise(frm.PictureBox1, "OnMouseUp", args)
    End Sub

    <Fact>
    Public Sub CaptureBindsAFieldAndTestReadsItLive()
        Using frm As FormConfig = OpenConfig(), gestion As New Form With {.StartPosition = FormStartPosition.Manual, .Location = New Point(20, 20)}
            Dim patient As New Panel With {.Text = "Dupont", .Location = New Point(10, 10), .BorderStyle = BorderStyle.Fixed3D}
            gestion.Controls.Add(patient)
            gestion.Show()
            Application.DoEvents()

            frm.TabControl1.SelectedIndex = 1
            frm.btAjouter.PerformClick()
            ' The control's outer X window, whose name is the control's text, shows at its border.
            Capture(frm, gestion.PointToScreen(patient.Location + New Size(1, 1)))
            Assert.Equal("Dupont", frm.txtNom.Text)
            frm.txtNomSoft.Text = "Gestio"
            frm.txtDirSoft.Text = "C:\Gestio.exe"
            frm.btEnreg.PerformClick()

            Dim path As String = Config.Sections("Gestio")("name")
            Assert.Contains(SEP_INFOS, path)
            Assert.Equal("Dupont", getContent(path, "", ""))
            Assert.Equal(frm.rdNom.Text & " : Dupont" & vbCrLf, ReadTestDialog(AddressOf frm.btTest.PerformClick))

            ' Changing the text after saving shows that getContent walks the window tree on each
            ' call instead of keeping what was captured.
            patient.Text = "Martin"
            Application.DoEvents()
            Assert.Equal("Martin", getContent(path, "", ""))

            Config.Sections("Gestio").Fields("process") = "no-such-process"
            Assert.Equal(Language("link_error"), ReadTestDialog(AddressOf frm.btTest.PerformClick))
        End Using
    End Sub

    <Fact>
    Public Sub ContentOfAPathThatNoWindowFitsIsTheDefault()
        ' No top-level window has that class, so the single step finds nothing and getContent
        ' returns the default at once.
        Assert.Equal("none", getContent("no-such-class" & SEP_INFOS & "1", "", "none"))
    End Sub

End Class
