''' <summary>
''' Checks how frmErreur ends. Escape gives Ignore, the result that lets the program run on after an
''' unhandled exception, while Enter and the Quitter button give Abort; each case opens a fresh
''' dialog.
''' </summary>
Public Class ErrorDialogTests

    <Fact>
    Public Sub EscapeIgnoresEnterAndQuitAbort()
        Using frm As New frmErreur("boom", False)
            frm.Show()
            Assert.Equal("boom", frm.TextBox1.Text)
            Raise(frm, "OnKeyDown", New KeyEventArgs(Keys.Escape))
            Assert.Equal(DialogResult.Ignore, frm.DialogResult)
        End Using
        Using frm As New frmErreur("boom", False)
            frm.Show()
            Raise(frm, "OnKeyDown", New KeyEventArgs(Keys.Enter))
            Assert.Equal(DialogResult.Abort, frm.DialogResult)
        End Using
        Using frm As New frmErreur("boom", False)
            frm.Show()
            frm.btQuitter.PerformClick()
            Assert.Equal(DialogResult.Abort, frm.DialogResult)
        End Using
    End Sub

End Class
