' Loads a translation table from a text file of key:value lines and looks up strings by key. The
' file's base name becomes the table's Name. Missing keys are marked in the returned text rather
' than raising an error.
Imports System.IO
Imports System.Text

Public Class Lang
    Public _words As New Hashtable
    Public Name As String = ""

    Default Public ReadOnly Property Item(ByVal key As String) As String
        Get
            ' A missing key comes back wrapped in #, so "Save" gives "#Save#" and the untranslated
            ' text shows on screen.
            Return If(Me._words.ContainsKey(key), Me._words(key), "#" & key & "#")
        End Get
    End Property

    Public Sub New()

    End Sub

    Public Sub New(ByVal Path As String)
        ' A missing file leaves the table empty and Name as "".
        If Not System.IO.File.Exists(Path) Then Exit Sub

        Dim info As FileInfo = New FileInfo(Path)
        Name = info.Name.Substring(0, info.Name.Length - info.Extension.Length)

        Dim reader As StreamReader = New StreamReader(Path, Encoding.Default)
        Dim content As String = reader.ReadToEnd().Trim()
        reader.Close()
        ' Lines may end with CR LF, LF or CR. The empty pieces between a CR and its LF have no colon
        ' and are skipped.
        Dim values() As String = content.Split(ControlChars.Cr, ControlChars.Lf)
        Dim item As String = Nothing
        Dim key As String = ""
        Dim val As String = ""

        For Each item In values
            ' IndexOf > 0 needs at least one character before the first colon, so lines with no
            ' colon, or starting with one, are ignored.
            If item IsNot Nothing AndAlso item.IndexOf(":") > 0 Then
                key = item.Substring(0, item.IndexOf(":")).Trim()
                ' Only the key is trimmed, so "Save: Enregistrer" stores " Enregistrer" with its
                ' leading space, and any later colons stay in the value.
                val = item.Substring(item.IndexOf(":") + 1)

                ' If a key appears more than once, the last value read wins.
                If Me._words.ContainsKey(key) Then
                    Me._words(key) = val
                Else
                    Me._words.Add(key, val)
                End If
            End If
        Next item

    End Sub
End Class
