''' <summary>
''' One vertex of the cut polygon of FrmPolyCover, taken from a row of its polygon grid.
''' </summary>
Public Class DataGridViewPolyLine
    ''MEMBER VARIABLES
    Private _Latitude As Double
    Private _Longitude As Double

    ''CONSTRUCTOR
    Public Sub New(ByVal Latitude As Double, ByVal Longitude As Double)
        Me._Latitude = Latitude
        Me._Longitude = Longitude
    End Sub

    ''PUBLIC PROPERTIES
    Public Property Latitude() As Double
        Get
            Return _Latitude
        End Get
        Set(ByVal value As Double)
            _Latitude = value
        End Set
    End Property
    Public Property Longitude() As Double
        Get
            Return _Longitude
        End Get
        Set(ByVal value As Double)
            _Longitude = value
        End Set
    End Property
    ''' <summary>
    ''' A new vertex with the same coordinates, so changing the copy leaves the source as it was.
    ''' </summary>
    Public Shared Function CopyFrom(ByVal Source As DataGridViewPolyLine) As DataGridViewPolyLine
        Return New DataGridViewPolyLine(Source.Latitude, Source.Longitude)
    End Function
End Class
