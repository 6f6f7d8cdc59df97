''' <summary>
''' Holds one address record, an integer ID plus city, label and address strings, fixed at
''' construction and exposed only through read-only properties, so a record never changes after it
''' is built.
''' </summary>
Public Class hash
    Private _ID As Integer
    Private _City As String
    Private _Label As String
    Private _Adres As String

    ''' <summary>
    ''' Strings are stored as passed, null included.
    ''' </summary>
    Public Sub New(ByVal ID As Integer, ByVal City As String, ByVal Label As String, ByVal Adres As String)
        _ID = ID
        _City = City
        _Label = Label
        _Adres = Adres
    End Sub

    Public ReadOnly Property ID() As Integer
        Get
            Return _ID
        End Get
    End Property

    Public ReadOnly Property City() As String
        Get
            Return _City
        End Get
    End Property

    Public ReadOnly Property Label() As String
        Get
            Return _Label
        End Get
    End Property

    Public ReadOnly Property Adres() As String
        Get
            Return _Adres
        End Get
    End Property
End Class
