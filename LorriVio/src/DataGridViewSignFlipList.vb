''' <summary>
''' Row object for the sign flip grid. The grid columns bind to these property names.
''' </summary>
Public Class DataGridViewSignFlipList
    ''MEMBER VARIABLES
    Private _selected As Boolean  'check box
    ''' <summary>
    ''' Index is stored as whatever integer the constructor or setter receives. Nothing here checks
    ''' its range or keeps it unique.
    ''' </summary>
    Private _Index As Integer
    ''' <summary>
    ''' Coordinates and data values are kept as text, so they are shown exactly as given and are
    ''' never parsed or checked here.
    ''' </summary>
    Private _Latitude As String
    Private _Longitude As String
    Private _DataYaw As String
    Private _Data1 As String
    Private _Data2 As String
    ''' <summary>
    ''' WholeString is stored next to the separate fields. Nothing in this class keeps it consistent
    ''' with them, so setting one leaves the others unchanged.
    ''' </summary>
    Private _WholeString As String

    ''CONSTRUCTOR
    Public Sub New(ByVal bSelected As Boolean, ByVal iIdx As Integer, ByVal Latitude As String, ByVal Longitude As String,
                   ByVal DataYaw As String, ByVal Data1 As String, ByVal Data2 As String, ByVal WholeString As String)
        ' Each argument goes into its field unchanged. Nothing strings are accepted and stay
        ' Nothing.
        Me._selected = bSelected
        Me._Index = iIdx
        Me._Latitude = Latitude
        Me._Longitude = Longitude
        Me._DataYaw = DataYaw
        Me._Data1 = Data1
        Me._Data2 = Data2
        Me._WholeString = WholeString
    End Sub

    ''PUBLIC PROPERTIES
    Public Property Selected() As Boolean
        Get
            Return _selected
        End Get
        Set(ByVal value As Boolean)
            ' The setter raises no change event, so a bound grid shows a value set from code only
            ' after it reads the row again.
            _selected = value
        End Set
    End Property
    Public Property Index() As Integer
        Get
            Return _Index
        End Get
        Set(ByVal value As Integer)
            _Index = value
        End Set
    End Property
    Public Property Latitude() As String
        Get
            Return _Latitude
        End Get
        Set(ByVal value As String)
            _Latitude = value
        End Set
    End Property
    Public Property Longitude() As String
        Get
            Return _Longitude
        End Get
        Set(ByVal value As String)
            _Longitude = value
        End Set
    End Property
    Public Property DataYaw() As String
        Get
            Return _DataYaw
        End Get
        Set(ByVal value As String)
            _DataYaw = value
        End Set
    End Property
    Public Property Data1() As String
        Get
            Return _Data1
        End Get
        Set(ByVal value As String)
            _Data1 = value
        End Set
    End Property
    Public Property Data2() As String
        Get
            Return _Data2
        End Get
        Set(ByVal value As String)
            _Data2 = value
        End Set
    End Property
    Public Property WholeString() As String
        Get
            Return _WholeString
        End Get
        Set(ByVal value As String)
            _WholeString = value
        End Set
    End Property
End Class
