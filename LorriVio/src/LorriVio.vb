''' <summary>
''' Holds the settings for one data track drawn as Google Earth KML (value range, map height, line
''' or polygon style, altitude mode, color, width, extrude) and moves them to and from the
''' frmGoogleEarthKMLStyle dialog. The altitude type set through SetALTType or the one-argument
''' constructor governs the range. For GALT_Type and RALT_Type, Min is held at 0 and MapHeight
''' follows Max, so AltType must be set before Min, Max or MapHeight are assigned for that rule to
''' apply. Color is one ARGB value that strColor and strOpacity each rewrite in part.
''' DataGridViewList is one grid row of string readings, and GetValueByName returns a value by its
''' column name.
''' </summary>
Public Class GoogleEarthKMLStyle
    Private fMax As Double = 0
    Private fMin As Double = 0
    ''' <summary>
    ''' Kept until an altitude type makes MapHeight track Max.
    ''' </summary>
    Private fMapHeight As Double = 500
    Private iStyleType As Integer = LineStyle
    Private strAltitudeMode As String = "relativeToGround"
    Private iColor As Color = Color.White
    Private iWidth As Integer = 5
    Private bExtrude As Boolean = False
    ''' <summary>
    ''' Starts at 0, which matches no type constant, so by default Min and MapHeight accept any
    ''' value.
    ''' </summary>
    Private iAltType As Integer

    Public Shared GALT_Type As Integer = 1
    Public Shared RALT_Type As Integer = 2
    Public Shared MAG_Type As Integer = 3
    Public Shared GRAD_Type As Integer = 4
    Public Shared IMU_Type As Integer = 5

    ''' <summary>
    ''' Also serves as the ComboBoxStyle index in SetToDialog and GetFromDialog.
    ''' </summary>
    Public Shared LineStyle As Integer = 0
    Public Shared PolyStyle As Integer = 1

    Property Max() As Double
        Set(value As Double)
            fMax = value
            ' For altitude types the range is pinned to 0..Max and the map height equals it; fMax
            ' is already updated, so Max returns the new value.
            If (iAltType = GALT_Type) Or (iAltType = RALT_Type) Then
                fMapHeight = Max
                fMin = 0
            End If
        End Set
        Get
            Return fMax
        End Get
    End Property

    Property Min() As Double
        Set(value As Double)
            ' Altitude types ignore the given value and keep 0 as the lower bound.
            If (iAltType <> GALT_Type) And (iAltType <> RALT_Type) Then
                fMin = value
            Else
                fMin = 0
            End If
        End Set
        Get
            Return fMin
        End Get
    End Property

    Property MapHeight() As Double
        Set(value As Double)
            If (iAltType <> GALT_Type) And (iAltType <> RALT_Type) Then
                fMapHeight = value
            Else
                ' Altitude types cannot set their own height; it always mirrors Max.
                fMapHeight = Max
            End If
        End Set
        Get
            Return fMapHeight
        End Get
    End Property

    Property StyleType() As Integer
        Set(value As Integer)
            iStyleType = value
        End Set
        Get
            Return iStyleType
        End Get
    End Property

    '"clampToGround" / "relativeToGround" / "absolute" / "relativeToSeaFloor" / "clampToSeaFloor" 
    Property AltitudeMode() As String
        Set(value As String)
            Try
                Select Case value
                    Case "clampToGround", "relativeToGround", "absolute", "relativeToSeaFloor", "clampToSeaFloor"
                        strAltitudeMode = value
                    ' Any string outside the five listed modes, including Nothing, falls back to
                    ' relativeToGround instead of raising an error.
                    Case Else
                        strAltitudeMode = "relativeToGround"
                End Select
            Catch ex As Exception
                strAltitudeMode = "relativeToGround"
            End Try
        End Set
        Get
            Return strAltitudeMode
        End Get
    End Property

    'WinForm Color
    Property hColor() As Color
        Set(value As Color)
            iColor = value
        End Set
        Get
            Return iColor
        End Get
    End Property

    'KML Color, no Alpha
    Property strColor() As String
        Set(value As String)
            ' Keeps the current alpha by prefixing strOpacity. With alpha 7F and value "00FF00"
            ' this parses "7F00FF00"; an FF alpha gives a negative Int32, which FromArgb still
            ' accepts.
            iColor = Color.FromArgb(Convert.ToInt32(strOpacity + value, 16))
        End Set
        Get
            ' Returned only if formatting throws.
            Dim strResult As String = "00000000"
            Try
                ' Drops the two alpha digits of the eight-digit ARGB hex, so &H7FFF0000 gives "FF0000".
                strResult = iColor.ToArgb.ToString("X8").Substring(2, 6)
            Catch ex As Exception

            End Try
            Return strResult
        End Get
    End Property

    Property Width() As Integer
        Set(value As Integer)
            iWidth = value
        End Set
        Get
            Return iWidth
        End Get
    End Property

    Property strOpacity() As String
        Set(value As String)
            ' Only the first two characters are used. They become the new alpha in front of the
            ' current six RGB digits, so "80" over "FF0000" gives &H80FF0000. A string shorter
            ' than two characters throws here.
            iColor = Color.FromArgb(Convert.ToInt32(value.Substring(0, 2) + strColor, 16))
        End Set
        Get
            ' The two high hex digits of the ARGB value, which are the alpha.
            Return iColor.ToArgb.ToString("X8").Substring(0, 2)
        End Get
    End Property

    Property Extrude() As Boolean
        Set(value As Boolean)
            bExtrude = value
        End Set
        Get
            Return bExtrude
        End Get
    End Property

    ''' <summary>
    ''' Returns Extrude as 1 or 0 rather than as a Boolean.
    ''' </summary>
    Function ExtendToGround() As Integer
        If bExtrude Then
            Return 1
        Else
            Return 0
        End If
    End Function

    Property AltType() As Integer
        Set(value As Integer)
            iAltType = value
        End Set
        Get
            Return iAltType
        End Get
    End Property

    Sub SetALTType(iType As Integer)
        ' Set first so that the Min and MapHeight setters below see the new type.
        AltType = iType
        Select Case iType
            Case GALT_Type
                AltitudeMode = "relativeToSeaFloor"
                Min = 0
                MapHeight = Max
                ' Alpha 7F over FF0000. This replaces whatever color was set before.
                iColor = Color.FromArgb(&H7FFF0000)
            Case RALT_Type
                AltitudeMode = "relativeToGround"
                Min = 0
                MapHeight = Max
                iColor = Color.FromArgb(&H7FFF0000)
            Case MAG_Type
                AltitudeMode = "relativeToGround"
            Case GRAD_Type
                AltitudeMode = "relativeToGround"
            Case IMU_Type
                AltitudeMode = "relativeToGround"
        End Select
    End Sub

    Sub SetToDialog()
        ' Uses the form's default instance, so all calls share one dialog.
        With frmGoogleEarthKMLStyle
            .TextBoxMax.Text = Max.ToString
            .TextBoxMin.Text = Min.ToString
            ' The string is converted back to Decimal implicitly; MapHeight 500 shows as 500.
            .NumericUpDownHeight.Value = MapHeight.ToString
            .ComboBoxStyle.SelectedIndex = StyleType
            .ComboBoxAltMode.Text = AltitudeMode
            .ColorStyle.ForeColor = iColor
            .NumericUpDownWitdh.Value = Width
            ' Alpha byte scaled to a percentage, e.g. 127 * 100 / 255 = 49.8.
            .NumericUpDownOpacity.Value = CByte((iColor.ToArgb >> 24) And &HFF) * 100 / 255
            .CheckBoxExtrude.Checked = Extrude
        End With
    End Sub

    Sub GetFromDialog()
        Try
            SetToDialog()
            ' Cancel or close leaves every setting unchanged.
            If frmGoogleEarthKMLStyle.ShowDialog <> Windows.Forms.DialogResult.OK Then
                Exit Sub
            End If
            With frmGoogleEarthKMLStyle
                ' Writes the fields directly, bypassing the altitude-type rules in the Max, Min
                ' and MapHeight setters. Non-numeric text throws, and the Catch then keeps
                ' whatever fields were already assigned.
                fMax = .TextBoxMax.Text
                fMin = .TextBoxMin.Text
                fMapHeight = .NumericUpDownHeight.Value
                StyleType = .ComboBoxStyle.SelectedIndex
                AltitudeMode = .ComboBoxAltMode.Text
                ' strColor must come before strOpacity. It keeps the old alpha with the new RGB,
                ' and strOpacity then swaps in the new alpha around that RGB.
                strColor = .ColorStyle.ForeColor.ToArgb.ToString("X8").Substring(2, 6)
                Width = .NumericUpDownWitdh.Value
                ' Percent back to a byte: 50 gives 127.5, which CByte rounds to the even value
                ' 128, giving "80".
                strOpacity = CByte((.NumericUpDownOpacity.Value * 255 / 100)).ToString("X2")
                Extrude = .CheckBoxExtrude.Checked
            End With
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Keeps the field defaults: LineStyle, relativeToGround, white, width 5, height 500 and no
    ''' altitude type.
    ''' </summary>
    Sub New()

    End Sub

    Sub New(iType As Integer)
        ' Applies the type's altitude mode, range rule and, for GALT_Type or RALT_Type, the fixed
        ' color.
        SetALTType(iType)
    End Sub
End Class

''' <summary>
''' Every reading is kept as the string it was given, so there is no numeric parsing or validation.
''' </summary>
Public Class DataGridViewList


    Private _selected As Boolean
    Private _Index As Integer
    Private _Latitude As String
    Private _Longitude As String
    Private _Altitude As String
    Private _MAG1 As String
    Private _MAG2 As String
    Private _MAG3 As String
    Private _IMU1 As String
    Private _IMU2 As String
    Private _IMU3 As String
    Private _name As String
    Private _WholeString As String


    ''' <summary>
    ''' Arguments are stored as given, in the same order as the fields.
    ''' </summary>
    Sub New(bSelected As Boolean, iIdx As Integer, Latitude As String, Longitude As String, Altitude As String, MAG1 As String, MAG2 As String, MAG3 As String,
            IMU1 As String, IMU2 As String, IMU3 As String, name As String, WholeString As String)
        _selected = bSelected
        _Index = iIdx
        _Latitude = Latitude
        _Longitude = Longitude
        _Altitude = Altitude
        _MAG1 = MAG1
        _MAG2 = MAG2
        _MAG3 = MAG3
        _IMU1 = IMU1
        _IMU2 = IMU2
        _IMU3 = IMU3
        _name = name
        _WholeString = WholeString
    End Sub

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

    Public Property Altitude() As String
        Get
            Return _Altitude
        End Get
        Set(ByVal value As String)
            _Altitude = value
        End Set
    End Property

    Public Property MAG1() As String
        Get
            Return _MAG1
        End Get
        Set(ByVal value As String)
            _MAG1 = value
        End Set
    End Property

    Public Property MAG2() As String
        Get
            Return _MAG2
        End Get
        Set(ByVal value As String)
            _MAG2 = value
        End Set
    End Property

    Public Property MAG3() As String
        Get
            Return _MAG3
        End Get
        Set(ByVal value As String)
            _MAG3 = value
        End Set
    End Property

    Public Property IMU1() As String
        Get
            Return _IMU1
        End Get
        Set(ByVal value As String)
            _IMU1 = value
        End Set
    End Property


    Public Property IMU2() As String
        Get
            Return _IMU2
        End Get
        Set(ByVal value As String)
            _IMU2 = value
        End Set
    End Property

    Public Property IMU3() As String
        Get
            Return _IMU3
        End Get
        Set(ByVal value As String)
            _IMU3 = value
        End Set
    End Property

    Public Property Name() As String
        Get
            Return _name
        End Get
        Set(ByVal value As String)
            _name = value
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
    ''' Only these exact names resolve. Selected, Index and Name cannot be reached through this
    ''' lookup.
    ''' </summary>
    Function GetValueByName(strName As String) As String
        Select Case strName
            Case "Latitude"
                Return _Latitude
            Case "Longitude"
                Return _Longitude
            Case "Altitude"
                Return _Altitude
            Case "MAG1"
                Return _MAG1
            Case "MAG2"
                Return _MAG2
            Case "MAG3"
                Return _MAG3
            Case "IMU1"
                Return _IMU1
            Case "IMU2"
                Return _IMU2
            Case "IMU3"
                Return _IMU3
            Case "Ground"
                ' A constant zero, so a ground reference line can be read like any other column.
                Return "0"
            Case "WholeString"
                Return _WholeString
        End Select
        ' Any unrecognised name yields an empty string rather than Nothing or an exception.
        Return ""
    End Function
End Class
