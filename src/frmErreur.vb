''' <summary>
''' Shows an error message in a text box and returns the user's choice as a DialogResult. The quit
''' button or Enter gives Abort, and the ignore button or Escape gives Ignore.
''' </summary>
Public Class frmErreur
    Public Sub New(ByVal MessageErreur As String, ByVal EnvoiHttp As Boolean)
        ' Cet appel est requis par le concepteur Windows Form.
        InitializeComponent()
        ' Ajoutez du code d'initialisation après l'appel InitializeComponent().
        TextBox1.Text = MessageErreur
    End Sub

    Private Sub btQuitter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btQuitter.Click
        ' When the form is shown with ShowDialog, setting DialogResult closes it and hands Abort
        ' back to the caller.
        Me.DialogResult = Windows.Forms.DialogResult.Abort
    End Sub

    Private Sub btIgnorer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btIgnorer.Click
        Me.DialogResult = Windows.Forms.DialogResult.Ignore
    End Sub

    Private Sub frmErreur_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            Me.DialogResult = Windows.Forms.DialogResult.Abort
        ElseIf e.KeyCode = Keys.Escape Then
            Me.DialogResult = Windows.Forms.DialogResult.Ignore
            Me.Close()
        End If
    End Sub

    Private Sub frmErreur_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The quit button starts with focus, so pressing Enter on it aborts.
        btQuitter.Focus()
    End Sub
End Class
