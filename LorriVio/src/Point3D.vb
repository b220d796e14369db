''' <summary>
''' Holds a 3D point that can be rotated about the X, Y or Z axis by an angle in degrees and then
''' perspective-projected onto a 2D view. Each operation returns a new Point3D and leaves the
''' original unchanged, so calls can be chained, for example p.RotateX(a).RotateY(b).Project(w, h,
''' fov, d).
''' </summary>
Public Class Point3D
    Protected m_x As Double
    Protected m_y As Double
    Protected m_z As Double

    Public Sub New(ByVal x As Double, ByVal y As Double, ByVal z As Double)
        Me.m_x = x
        Me.m_y = y
        Me.m_z = z
    End Sub

    Public Property X() As Double
        Get
            Return Me.m_x
        End Get
        Set(ByVal value As Double)
            Me.m_x = value
        End Set
    End Property

    Public Property Y() As Double
        Get
            Return Me.m_y
        End Get
        Set(ByVal value As Double)
            Me.m_y = value
        End Set
    End Property

    Public Property Z() As Double
        Get
            Return Me.m_z
        End Get
        Set(ByVal value As Double)
            Me.m_z = value
        End Set
    End Property

    ''' <summary>
    ''' Rotation about X keeps x and turns y and z; at 90 degrees (0, 1, 0) becomes about (0, 0, 1).
    ''' </summary>
    Public Function RotateX(ByVal angle As Double) As Point3D
        Dim rad As Double, cosa As Double, sina As Double, y As Double, z As Double
        rad = angle * Math.PI / 180
        cosa = Math.Cos(rad)
        sina = Math.Sin(rad)
        y = Me.m_y * cosa - Me.m_z * sina
        z = Me.m_y * sina + Me.m_z * cosa
        Return New Point3D(Me.m_x, y, z)
    End Function

    Public Function RotateY(ByVal angle As Double) As Point3D
        Dim rad As Double, cosa As Double, sina As Double, X As Double, z As Double
        rad = angle * Math.PI / 180
        cosa = Math.Cos(rad)
        sina = Math.Sin(rad)
        ' The terms are ordered z-then-x, so a positive angle turns z toward x; at 90 degrees (1,
        ' 0, 0) becomes about (0, 0, -1).
        z = Me.m_z * cosa - Me.m_x * sina
        X = Me.m_z * sina + Me.m_x * cosa
        Return New Point3D(X, Me.m_y, z)
    End Function

    Public Function RotateZ(ByVal angle As Double) As Point3D
        Dim rad As Double, cosa As Double, sina As Double, X As Double, y As Double
        rad = angle * Math.PI / 180
        cosa = Math.Cos(rad)
        sina = Math.Sin(rad)
        X = Me.m_x * cosa - Me.m_y * sina
        y = Me.m_x * sina + Me.m_y * cosa
        Return New Point3D(X, y, Me.m_z)
    End Function


    ''' <summary>
    ''' The parameters are untyped and the return type is Object, although the value is always a
    ''' Point3D.
    ''' </summary>
    Public Function Project(ByVal viewWidth, ByVal viewHeight, ByVal fov, ByVal viewDistance) As Object
        Dim factor As Double, x As Double, y As Double
        ' Points farther along z get a smaller scale; with fov 256, viewDistance 4 and z 0 the
        ' factor is 64.
        factor = fov / (viewDistance + Me.m_z)
        ' Scaled coordinates are offset by half the view size, so (0, 0) lands at the view centre.
        x = Me.m_x * factor + viewWidth / 2
        y = Me.m_y * factor + viewHeight / 2
        ' The original z is kept so callers can still sort or compare projected points by depth.
        Return New Point3D(x, y, Me.m_z)
    End Function


End Class
