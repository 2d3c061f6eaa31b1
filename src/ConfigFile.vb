' Reads and writes an INI-style text file: top-level name=value pairs live in Fields, and each
' bracketed section lives in Sections as a ConfigSection keyed by its trimmed name. Read merges
' the file into whatever the tables already hold, so a later duplicate name overwrites the earlier
' value. Write rewrites the whole file, global fields first, then each section under its header.
' Hashtable order is not kept, so written order can differ from the order read. Only the
' constructor that takes a filename sets the path that Read and Write use.
Imports System
Imports System.IO

Public Class ConfigFile
    Private _filename As String = ""
    Private _sections As Hashtable
    Private _fields As Hashtable

    Public ReadOnly Property Sections() As Hashtable
        Get
            Return _sections
        End Get
    End Property

    Public ReadOnly Property Fields() As Hashtable
        Get
            Return _fields
        End Get
    End Property

    Public Sub New()
        _sections = New Hashtable
        _fields = New Hashtable
    End Sub

    Public Sub New(ByVal Filename As String)
        _sections = New Hashtable
        _fields = New Hashtable
        _filename = Filename
    End Sub

    Public Sub Write()
        Dim sFieldName As String
        ' Passing False truncates the file, so any lines not held in the tables are lost.
        Dim fs As New StreamWriter(_filename, False)
        ' Lines end with CR LF whatever the platform, as on Windows.
        fs.NewLine = ControlChars.CrLf

        sFieldName = ""
        Dim conf As ConfigSection

        If Me.Fields.Count > 0 Then
            For Each sFieldName In Me.Fields.Keys
                fs.WriteLine(sFieldName & "=" & Me.Fields(sFieldName))
            Next
        End If

        If Me.Sections.Count > 0 Then
            For Each conf In Me.Sections.Values
                ' Sections named "nolink" or "No-Link" are kept in memory but never written out,
                ' so a Read followed by a Write drops them from the file.
                If conf.Name = "nolink" Then
                ElseIf conf.Name = "No-Link" Then
                Else
                    ' A blank line goes before each header so that sections are visibly separated.
                    fs.WriteLine("")
                    fs.WriteLine("[" + conf.Name + "]")
                    If conf.Fields.Count > 0 Then
                        For Each sFieldName In conf.Fields.Keys
                            fs.WriteLine(sFieldName & "=" & conf.Fields(sFieldName))
                        Next
                    End If
                End If
            Next
        End If

        fs.Close()
    End Sub

    ''' <summary>
    ''' A missing name and a field set to an empty value both return "", so callers cannot tell them
    ''' apart.
    ''' </summary>
    Default Public ReadOnly Property Field(ByVal Name As String) As String
        Get
            If _fields.ContainsKey(Name) Then
                Return CStr(_fields(Name))
            Else
                Return ""
            End If
        End Get
    End Property

    Public Sub Read()
        ' A missing file is not an error here, and the tables are left unchanged.
        If Not File.Exists(_filename) Then Exit Sub
        Dim fs As New StreamReader(_filename, True)
        ' Trimming the whole text drops blank lines at the start and end before the split.
        Dim sContent As String = fs.ReadToEnd().Trim
        fs.Close()
        ' Lines may end with CR LF, LF or CR. The empty pieces between a CR and its LF are skipped.
        Dim aLines() As String = sContent.Split(ControlChars.Cr, ControlChars.Lf)
        Dim sLine As String = Nothing
        Dim conf As ConfigSection = Nothing
        Dim sKey As String
        Dim sFieldName As String = ""
        Dim sFieldValue As String = ""
        For Each sLine In aLines
            If Not (sLine Is Nothing) Then
                sLine = sLine.Trim
                If sLine = "" Then
                ElseIf sLine.StartsWith("[") AndAlso sLine.EndsWith("]") Then
                    ' The table key is trimmed but the section name below is not, so "[ Net ]" is
                    ' stored under "Net" with Name " Net ", and Write puts back "[ Net ]".
                    sKey = sLine.Substring(1, sLine.Length - 2).Trim
                    ' A repeated header reuses the existing section, so fields from both blocks
                    ' merge into it.
                    If _sections.ContainsKey(sKey) Then
                        conf = CType(_sections(sKey), ConfigSection)
                    Else
                        conf = New ConfigSection(sLine.Substring(1, sLine.Length - 2))
                        _sections.Add(sKey, conf)
                    End If
                ElseIf sLine.IndexOf("=") > 0 Then
                    sFieldName = sLine.Substring(0, sLine.IndexOf("=")).Trim
                    ' Only the first "=" splits the line, so "a=b=c" gives name "a" and value
                    ' "b=c".
                    sFieldValue = sLine.Substring(sLine.IndexOf("=") + 1).Trim
                    ' Lines before the first header become top-level fields.
                    If conf Is Nothing Then
                        If _fields.ContainsKey(sFieldName) Then
                            _fields(sFieldName) = sFieldValue
                        Else
                            _fields.Add(sFieldName, sFieldValue)
                        End If
                    Else
                        If conf.Fields.ContainsKey(sFieldName) Then
                            conf.Fields(sFieldName) = sFieldValue
                        Else
                            conf.Fields.Add(sFieldName, sFieldValue)
                        End If
                    End If
                End If
            End If
        Next
    End Sub
End Class
