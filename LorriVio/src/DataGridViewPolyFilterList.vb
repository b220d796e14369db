''' <summary>
''' Holds one row of values: a selection flag, an integer index, latitude and longitude, three data
''' values and a whole-string field, all but the flag and index kept as text. The constructor fills
''' every field at once, and each property reads or replaces one field. GetValueByName returns a
''' text field picked by a name string instead of by property.
''' </summary>
Public Class DataGridViewPolyFilterList
    ''MEMBER VARIABLES
    Private _selected As Boolean  'check box
    Private _Index As Integer
    ''' <summary>
    ''' Coordinates are stored as given and never parsed, so nothing here checks that they are
    ''' numeric or within range.
    ''' </summary>
    Private _Latitude As String
    Private _Longitude As String
    Private _DataValue1 As String
    Private _DataValue2 As String
    Private _DataValue3 As String
    ''' <summary>
    ''' Set independently of the other fields, so nothing keeps it in step with the latitude,
    ''' longitude or data values.
    ''' </summary>
    Private _WholeString As String

    ''CONSTRUCTOR
    Public Sub New(ByVal bSelected As Boolean, ByVal iIdx As Integer, ByVal Latitude As String, ByVal Longitude As String,
                   ByVal DataValue1 As String, ByVal DataValue2 As String, ByVal DataValue3 As String, ByVal WholeString As String)
        ' Arguments are copied in the order they are declared, so a caller that swaps two
        ' same-typed string arguments puts the values in the wrong fields without any error.
        Me._selected = bSelected
        Me._Index = iIdx
        Me._Latitude = Latitude
        Me._Longitude = Longitude
        Me._DataValue1 = DataValue1
        Me._DataValue2 = DataValue2
        Me._DataValue3 = DataValue3
        Me._WholeString = WholeString
    End Sub

    ''PUBLIC PROPERTIES
    Public Property Selected() As Boolean
        Get
            Return _selected
        End Get
        Set(ByVal value As Boolean)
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
    Public Property DataValue1() As String
        Get
            Return _DataValue1
        End Get
        Set(ByVal value As String)
            _DataValue1 = value
        End Set
    End Property
    Public Property DataValue2() As String
        Get
            Return _DataValue2
        End Get
        Set(ByVal value As String)
            _DataValue2 = value
        End Set
    End Property
    Public Property DataValue3() As String
        Get
            Return _DataValue3
        End Get
        Set(ByVal value As String)
            _DataValue3 = value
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
    ''' <summary>
    ''' Only the six text field names below are recognised; the selection flag and the index cannot
    ''' be read this way.
    ''' </summary>
    Public Function GetValueByName(ByVal strName As String) As String
        Select Case strName
            Case "Latitude"
                Return _Latitude
            Case "Longitude"
                Return _Longitude
            Case "DataValue1"
                Return _DataValue1
            Case "DataValue2"
                Return _DataValue2
            Case "DataValue3"
                Return _DataValue3
            Case "WholeString"
                Return _WholeString
        End Select

        ' Any other name, including Nothing, falls through to an empty string, so callers cannot
        ' tell a bad name from an empty value.
        Return ("")
    End Function
End Class
