' Sets the window icon from the Olink resource when the form loads, and the button closes the
' form.
Imports System.Windows.Forms

Public NotInheritable Class FormTest

    Private Sub FormTest_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = My.Resources.Olink
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
End Class
