' Keeps the program's user settings as shared properties. Each property is loaded from the
' per-user VB settings store (GetSetting/SaveSetting) on first read and kept in a private shared
' field. Each setter updates the field and writes the value back. Every call uses RegProductName
' as the application key, so the constructor or that setter must run before the other properties
' if a name other than Application.ProductName is wanted. It also locates an external viewer
' executable through the registry and resolves the map cache folder.
Option Explicit On
Imports System.IO
Public Class DataFormat
    ''' <summary>
    ''' Registry key name under "Defaults" for the format choice; the three constants after it are
    ''' the format values stored there, with SENSOR_10 used as the default.
    ''' </summary>
    Public Const STR_FORMAT = "Format"
    Public Const SENSOR_10 = "10"
    Public Const CMG_3 = "CMG3"
    Public Const RUSSIA_3 = "Rus3"

    ''' <summary>
    ''' Holds the application key shared by every GetSetting/SaveSetting call in the class.
    ''' </summary>
    Private Shared strProductName As String
    Private Shared Product_Default_PortL_Value As String
    Private Shared Product_Default_SettingsL_Value As String
    Private Shared Product_Default_STR_FORMAT_Value As String

    Private Shared Product_Default_SPLITTER_Value As String

    ''' <summary>
    ''' Each numeric cache field starts at a sentinel (-1 or 0) meaning "not loaded yet". If the
    ''' stored value equals that sentinel, the getter reads the store again on every call.
    ''' </summary>
    Private Shared Product_Default_TextMaxBuff_Value As Double = -1
    Private Shared Product_Default_BulkThreshold_Value As Integer = 0
    Private Shared Product_Default_DosEndLine_Value As Integer = 0

    Private Shared Product_Plot2_PlotStyle_Value As Integer = -1

    ''' <summary>
    ''' An instance constructor that sets shared state, so creating any instance changes the key
    ''' used by all properties.
    ''' </summary>
    Public Sub New(ByVal ProductName As String)
        strProductName = ProductName
    End Sub
    Public Shared Property RegProductName() As String
        Get
            ' Either Nothing or an empty name falls back to the WinForms Application.ProductName,
            ' and that name is then cached.
            If strProductName Is Nothing Or strProductName = String.Empty Then
                strProductName = Application.ProductName
            End If
            Return strProductName
        End Get
        Set(ByVal value As String)
            strProductName = value
        End Set
    End Property

    Public Shared Property Product_Default_PortL() As String
        Get
            ' Nothing marks "not loaded". The default "" is not Nothing, so after the first read
            ' the store is not queried again.
            If Product_Default_PortL_Value Is Nothing Then
                Product_Default_PortL_Value = GetSetting(RegProductName, "Defaults", "SerialPort", "")
            End If
            Return Product_Default_PortL_Value
        End Get
        Set(ByVal value As String)
            Product_Default_PortL_Value = value

            SaveSetting(RegProductName, "Defaults", "SerialPort", value)
        End Set
    End Property

    Public Shared Property Product_Default_SettingsL() As String
        Get
            If Product_Default_SettingsL_Value Is Nothing Then
                Product_Default_SettingsL_Value = GetSetting(RegProductName, "Defaults", "PortRate", "")
            End If
            Return Product_Default_SettingsL_Value
        End Get
        Set(ByVal value As String)
            Product_Default_SettingsL_Value = value

            SaveSetting(RegProductName, "Defaults", "PortRate", value)
        End Set
    End Property

    Public Shared Property Product_Default_STR_FORMAT() As String
        Get
            If Product_Default_STR_FORMAT_Value Is Nothing Then
                Product_Default_STR_FORMAT_Value = GetSetting(RegProductName, "Defaults", DataFormat.STR_FORMAT, SENSOR_10)
            End If
            Return Product_Default_STR_FORMAT_Value
        End Get
        Set(ByVal value As String)
            Product_Default_STR_FORMAT_Value = value
            SaveSetting(RegProductName, "Defaults", DataFormat.STR_FORMAT, value)
        End Set
    End Property

    Public Shared Property Product_Default_SPLITTER() As String
        Get
            If Product_Default_SPLITTER_Value Is Nothing Then
                Product_Default_SPLITTER_Value = GetSetting(RegProductName, "Defaults", "SPLITTER", ",(Comma)")
            End If
            Return Product_Default_SPLITTER_Value
        End Get
        Set(ByVal value As String)
            Product_Default_SPLITTER_Value = value
            SaveSetting(RegProductName, "Defaults", "SPLITTER", value)
        End Set
    End Property

    Public Shared Property Product_Default_TextMaxBuff() As Double
        Get
            Try
                If Product_Default_TextMaxBuff_Value = -1 Then
                    ' Val parses the leading number of the stored text and gives 0 for text that
                    ' is not numeric. The default text is "10" via SENSOR_10.
                    Product_Default_TextMaxBuff_Value = Val(GetSetting(RegProductName, "Defaults", "TextMaxBuff", SENSOR_10))
                End If
            Catch ex As Exception
            End Try
            Return Product_Default_TextMaxBuff_Value
        End Get
        Set(ByVal value As Double)
            Try
                Product_Default_TextMaxBuff_Value = value
                ' Str puts a leading space before non-negative numbers, e.g. 5 is saved as " 5".
                ' Val reads it back unchanged.
                SaveSetting(RegProductName, "Defaults", "TextMaxBuff", Str(value))
            Catch ex As Exception
            End Try
        End Set
    End Property

    Public Shared Property Product_Default_BulkThreshold() As Integer
        Get
            Try
                If Product_Default_BulkThreshold_Value = 0 Then
                    ' If the stored text parses to 0, the 0 sentinel stays in place and this read
                    ' repeats on every get.
                    Product_Default_BulkThreshold_Value = CInt(Val(GetSetting(RegProductName, "Defaults", "BulkThreshold", "2")))
                End If
            Catch ex As Exception
                Product_Default_BulkThreshold_Value = 2
            End Try
            Return Product_Default_BulkThreshold_Value
        End Get
        Set(ByVal value As Integer)
            Try
                Product_Default_BulkThreshold_Value = value
                SaveSetting(RegProductName, "Defaults", "BulkThreshold", Str(value))
            Catch ex As Exception
            End Try
        End Set
    End Property

    ''' <summary>
    ''' Stored as an integer flag, 1 for True and -1 for False, so that 0 can mean "not loaded".
    ''' </summary>
    Public Shared Property Product_Default_DosEndLine() As Boolean
        Get
            Try
                If Product_Default_DosEndLine_Value = 0 Then
                    ' CInt throws on non-numeric text, and the catch below then falls back to -1,
                    ' which is False.
                    Product_Default_DosEndLine_Value = CInt(GetSetting(RegProductName, "Defaults", "DosEndLine", "-1"))
                End If
            Catch ex As Exception
                Product_Default_DosEndLine_Value = -1
            End Try
            ' Only a positive flag counts as True. For example, a stored " 1" gives CInt 1, so the
            ' result is True. The default "-1" gives False.
            Return CBool(IIf(Product_Default_DosEndLine_Value > 0, True, False))
        End Get
        Set(ByVal value As Boolean)
            Try
                ' Setting True stores 1 and saves " 1". Setting False stores and saves "-1".
                Product_Default_DosEndLine_Value = CInt(IIf(value = True, 1, -1))
                SaveSetting(RegProductName, "Defaults", "DosEndLine", Str(Product_Default_DosEndLine_Value))
            Catch ex As Exception
            End Try
        End Set
    End Property

    Public Shared Property Product_Plot2_PlotStyle() As Integer
        Get
            Try
                If Product_Plot2_PlotStyle_Value = -1 Then
                    Product_Plot2_PlotStyle_Value = CInt(GetSetting(RegProductName, "Plot2", "PlotStyle", "2"))
                End If
            Catch ex As Exception
                Product_Plot2_PlotStyle_Value = 2
            End Try
            Return Product_Plot2_PlotStyle_Value
        End Get
        Set(ByVal value As Integer)
            Try
                ' Only styles 0 to 2 are accepted. Any other value is ignored silently, so neither
                ' the cache nor the store changes.
                If value >= 0 And value <= 2 Then
                    Product_Plot2_PlotStyle_Value = value
                    SaveSetting(RegProductName, "Plot2", "PlotStyle", Str(Product_Plot2_PlotStyle_Value))
                End If
            Catch ex As Exception
            End Try
        End Set
    End Property

    '*******************  GOOGLE EARTH  **************************
    Private Shared GoogleEarthPathName_value As String
    Public Shared Property GoogleEarthPathName() As String
        Get
            ' The default read here is a single space, which is neither Nothing nor "", so that
            ' result is cached instead of being read again.
            If GoogleEarthPathName_value = Nothing Or GoogleEarthPathName_value = "" Then
                GoogleEarthPathName_value = GetSetting(RegProductName, "Setting", "GoogleEarthPathName", " ")
            End If

            Return GoogleEarthPathName_value
        End Get
        Set(ByVal value As String)
            GoogleEarthPathName_value = value
            SaveSetting(RegProductName, "Setting", "GoogleEarthPathName", GoogleEarthPathName_value)
        End Set
    End Property
    ''' <summary>
    ''' Returns the viewer's executable path if its shell open command is registered. Otherwise it
    ''' returns a message string, or "" if anything throws. Callers therefore receive either a path
    ''' or text in the same string.
    ''' </summary>
    Public Shared Function GoogleEarthInstalled() As String
        Dim strGoogleEarth As String = ""
        Try

            Dim KeyBase As Microsoft.Win32.RegistryKey
            KeyBase = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey("Applications\googleearth.exe\shell\open\command")
            If Not KeyBase Is Nothing Then
                Dim objClass As Object = KeyBase.GetValue("")
                If objClass Is Nothing Then
                    strGoogleEarth = "Google Earth not installed.Please install google earth firstly."
                Else
                    ' Skips the opening quote of the command line and cuts after ".exe". For
                    ' example, "C:\A\x.exe" "%1" has ".exe" at index 7, so the length is 7+4-1=10,
                    ' and Substring(1,10) gives C:\A\x.exe.
                    strGoogleEarth = objClass.ToString().Substring(1, objClass.ToString().IndexOf(".exe") + Len(".exe") - 1)
                End If
            Else
                strGoogleEarth = "Google Earth not installed.Please install google earth here http://www.google.com/earth/index.html firstly."
            End If

        Catch ex As Exception

        End Try
        Return strGoogleEarth
    End Function
    '****************************************************************


    '************* Diurnal Corrected DATA Positions ************************
    Private Shared DiurnalCorrectedPosition_Value As Integer = -1
    Public Shared Property DiurnalCorrectedPosition() As Integer
        Get
            Try
                If DiurnalCorrectedPosition_Value = -1 Then
                    DiurnalCorrectedPosition_Value = CInt(GetSetting(RegProductName, "DIURNALCORR", "Position", "1"))
                End If
            Catch ex As Exception
                DiurnalCorrectedPosition_Value = 1
            End Try
            Return DiurnalCorrectedPosition_Value
        End Get
        Set(ByVal value As Integer)
            Try
                ' Positions from 1 to 30 are stored. Values outside that range are ignored.
                If value >= 1 And value <= 30 Then
                    DiurnalCorrectedPosition_Value = value
                    SaveSetting(RegProductName, "DIURNALCORR", "Position", Str(DiurnalCorrectedPosition_Value))
                End If
            Catch ex As Exception
            End Try
        End Set
    End Property
    '************************************************************************

    Public Shared Sub MapCacheDir(ByRef strDir As String)
        ' If the caller's folder exists, it becomes the saved cache location, and strDir is left
        ' as it is.
        If My.Computer.FileSystem.DirectoryExists(strDir) Then
            SaveSetting(RegProductName, "GMap", "CacheLocation", strDir)
        Else
            ' Otherwise the saved location is used, or MyDocuments followed by the application
            ' key. The folder is created if it is missing and handed back through the ByRef
            ' argument. This fallback is not written to the store.
            Dim strGMap As String = GetSetting(RegProductName, "GMap", "CacheLocation", My.Computer.FileSystem.SpecialDirectories.MyDocuments & Path.DirectorySeparatorChar & RegProductName)
            If Not Directory.Exists(strGMap) Then
                MkDir(strGMap)
            End If
            strDir = strGMap
        End If
    End Sub

End Class
