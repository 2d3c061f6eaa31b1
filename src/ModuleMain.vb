Imports System.IO
Imports ManagedWinapi.Windows

''' <summary>
''' What the forms share: the configuration file, the languages, the imaging programs, and the
''' reading of a window of the management program from its stored path.
''' </summary>
Module ModuleMain

    ''' <summary>
    ''' Joins a path step's class name and its index.
    ''' </summary>
    Public Const SEP_INFOS As String = "|"
    ''' <summary>
    ''' Joins the steps of a window path, top-level first.
    ''' </summary>
    Public Const SEP_LIGNE As String = ";"

    ''' <summary>
    ''' One section per management application.
    ''' </summary>
    Public Config As New ConfigFile()
    ''' <summary>
    ''' The Lang of each file of the lang folder, keyed by its lower-case name.
    ''' </summary>
    Public Langs As New Hashtable
    ''' <summary>
    ''' The imaging programs offered, keyed by name, with their executable.
    ''' </summary>
    Public QuickVisionApps As New Hashtable

    ''' <summary>
    ''' Loads what the settings window reads: the stored values, config.ini, the language files
    ''' and quickvision.ini, all beside the program.
    ''' </summary>
    Public Sub LoadSettings()
        ModuleRegistry.Read()
        Dim programFolder As String = AppDomain.CurrentDomain.BaseDirectory

        Config = New ConfigFile(Path.Combine(programFolder, "config.ini"))
        Config.Read()

        Langs = New Hashtable
        Dim folder As String = Path.Combine(programFolder, "lang")
        If Directory.Exists(folder) Then
            For Each file As String In Directory.GetFiles(folder, "*.txt")
                Dim l As New Lang(file)
                Langs.Item(l.Name.ToLower) = l
            Next
        End If

        Dim apps As New ConfigFile(Path.Combine(programFolder, "quickvision.ini"))
        apps.Read()
        QuickVisionApps = apps.Fields
    End Sub

    ''' <summary>
    ''' The Lang of the stored language, or one with no words.
    ''' </summary>
    Public ReadOnly Property Language() As Lang
        Get
            If Langs.ContainsKey(ModuleRegistry.Lang) Then Return CType(Langs.Item(ModuleRegistry.Lang), Lang)
            Return New Lang()
        End Get
    End Property

    Public Function Majuscule(ByVal Text As String) As String
        If Text = "" Then Return ""
        Return Text.Substring(0, 1).ToUpper & Text.Substring(1)
    End Function

    Public Function getText(ByVal Window As SystemWindow) As String
        Return Window.Title
    End Function

    ''' <summary>
    ''' Follows a path stored by FormConfig.DetectWindow, top-level first, and returns the text of
    ''' the window found, or DefaultValue when no window fits. With a process name, the top-level
    ''' window must belong to a process of that name.
    ''' </summary>
    Public Function getContent(ByVal WindowPath As String, ByVal ProcessName As String, ByVal DefaultValue As String) As String
        Dim window As SystemWindow = Nothing
        For Each stepText As String In WindowPath.Split(SEP_LIGNE.ToCharArray)
            Dim classe As String = stepText.Substring(0, stepText.LastIndexOf(SEP_INFOS))
            Dim index As Integer = CInt(stepText.Substring(stepText.LastIndexOf(SEP_INFOS) + 1))
            Dim candidates() As SystemWindow = If(window Is Nothing, SystemWindow.AllToplevelWindows, window.AllDescendantWindows)
            Dim found As SystemWindow = Nothing
            Dim i As Integer = 0
            For Each candidate As SystemWindow In candidates
                If candidate.ClassName = classe Then
                    i += 1
                    If i = index Then
                        found = candidate
                        Exit For
                    End If
                End If
            Next
            If found Is Nothing Then Return DefaultValue
            If window Is Nothing AndAlso Trim(ProcessName) <> "" Then
                If found.Process Is Nothing OrElse found.Process.ProcessName.ToLower <> ProcessName.Trim.ToLower Then Return DefaultValue
            End If
            window = found
        Next
        Return getText(window)
    End Function

End Module
