''' <summary>
''' Holds one section's name, key and fields, and the indexer returns "" for any field that is
''' absent.
''' </summary>
Public Class ConfigSection
    Private _name As String = ""
    Private _fields As New Hashtable()
    Private _key As String = ""
    Private _type As String = ""

    Default Public ReadOnly Property Item(ByVal Name As String) As String
        Get
            If _fields.ContainsKey(Name) Then
                Return CStr(_fields(Name))
            Else
                Return ""
            End If
        End Get
    End Property

    Public ReadOnly Property Type() As String
        Get
            Return _type
        End Get
    End Property

    Public ReadOnly Property Fields() As Hashtable
        Get
            Return _fields
        End Get
    End Property

    Public Property Name() As String
        Get
            Return _name
        End Get
        Set(ByVal Value As String)
            _name = Value
        End Set
    End Property

    Public Property Key() As String
        Get
            Return _key
        End Get
        Set(ByVal Value As String)
            _key = Value
        End Set
    End Property

    ''' <summary>
    ''' An empty or omitted key falls back to the name, and the key "nolink" seeds the field
    ''' link_type=name.
    ''' </summary>
    Public Sub New(ByVal sName As String, Optional ByVal sKey As String = "")
        _name = sName
        If sKey <> "" Then
            _key = sKey
            If _key = "nolink" Then
                _fields.Add("link_type", "name")
            End If
        Else
            _key = _name
        End If
    End Sub
End Class
