Imports System.IO
Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Module Helpers

    ''' <summary>
    ''' Loads the settings as the program's Startup does, with a configuration file of the test's
    ''' own, and shows the settings window.
    ''' </summary>
    Public Function OpenConfig() As FormConfig
        LoadSettings()
        Config = New ConfigFile(Path.GetTempFileName())
        Dim frm As New FormConfig
        frm.Show()
        Application.DoEvents()
        Return frm
    End Function

    ''' <summary>
    ''' Raises an event of a control the way Windows Forms raises it, through its protected On... method.
    ''' </summary>
    Public Sub Raise(ByVal target As Control, ByVal method As String, ByVal args As EventArgs)
        target.GetType().GetMethod(method, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public, Nothing, {args.GetType()}, Nothing).Invoke(target, {args})
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Runs an action that shows a modal dialog, and returns the text of that dialog's label once it is open.
    ''' </summary>
    Public Function ReadTestDialog(ByVal action As Action) As String
        Dim text As String = Nothing
        Dim timer As New Timer With {.Interval = 200}
        AddHandler timer.Tick, Sub()
                                   For Each open As Form In Application.OpenForms
                                       If TypeOf open Is FormTest Then
                                           timer.Stop()
                                           text = CType(open, FormTest).Label1.Text
                                           open.Close()
                                           Exit For
                                       End If
                                   Next
                               End Sub
        timer.Start()
        action()
        timer.Dispose()
        Return text
    End Function

End Module
