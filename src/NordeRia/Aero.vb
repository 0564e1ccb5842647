Imports System.Runtime.InteropServices
Namespace NordeRia
''' <summary>
''' Wraps window manager and theme calls for glass frames and a bare title bar. Each member acts
''' only on Windows 6 or later with composition on.
''' </summary>
Public Class Aero
    'Aero glass effect part
    <StructLayout(LayoutKind.Sequential)> _
    Public Structure MARGIN_STRUCT
        ''' <summary>
        ''' Keep the field order and types as they are: the layout is passed unchanged to the native
        ''' margins structure (left, right, top, bottom).
        ''' </summary>
        Public cxLeftWidth As Integer
        Public cxRightWidth As Integer
        Public cyTopHeight As Integer
        Public cyBottomHeight As Integer

        Public Sub New(ByVal x1 As Integer, ByVal x2 As Integer, ByVal y1 As Integer, ByVal y2 As Integer)
            cxLeftWidth = x1
            cxRightWidth = x2
            cyTopHeight = y1
            cyBottomHeight = y2
        End Sub
    End Structure

    'Dont need error chechking for this one 
    Private Declare Function DwmIsCompositionEnabled Lib "dwmapi.dll" (ByRef en As Integer) As Integer
    Private Declare Function DwmExtendFrameIntoClientArea Lib "dwmapi.dll" (ByVal hWnd As IntPtr, ByRef margins As MARGIN_STRUCT) As Integer

    ' Aero "no title bar" part
    <StructLayout(LayoutKind.Sequential)> _
    Public Structure WTA_OPTIONS
        ''' <summary>
        ''' Mask picks which bits of Flags are applied; bits outside Mask keep their current state.
        ''' </summary>
        Public Flags As UInt32
        Public Mask As UInt32
    End Structure

    Public Enum WindowThemeAttributeType As Integer
        WTA_NONCLIENT = 1
    End Enum

    Private Const HTCAPTION As Long = 2
    Private Const WM_NCLBUTTONDOWN As Short = &HA1
    Private Const WTNCA_NODRAWCAPTION As UInt32 = 1
    Private Const WTNCA_NODRAWICON As UInt32 = 2
    Private Const WTNCA_NOSYSMENU As UInt32 = 4
    Private Const WTNCA_NOMIRRORHELP As UInt32 = 8

    Public Declare Function SetWindowThemeAttribute Lib "UxTheme.dll" (ByVal hWnd As IntPtr, ByVal wtype As WindowThemeAttributeType, ByRef attributes As WTA_OPTIONS, ByVal size As UInt32) As Integer

    Public Shared en As Integer

    ''' <summary>
    ''' Enable Aero Glass Effect(it will work only on Windows Vista or above). Setting all leftside or rightside margins ''
    ''' upside or bottomside margins same value will create 4 sided border around the window.
    ''' </summary>
    ''' <param name="FormHandle">Window handle. Use Me.handle from desired form</param>
    ''' <param name="XLeft">leftside margin. </param>
    ''' <param name="XRight">rightside margin. </param>
    ''' <param name="YUp">Upside margin.  </param>
    ''' <param name="YBottom">Bottomside margin. </param>
    ''' <remarks>Set all margins to -1 to get full glass window</remarks>
    Public Shared Sub AeroGlassFX(ByVal FormHandle As IntPtr, ByVal XLeft As Integer, ByVal XRight As Integer, ByVal YUp As Integer, ByVal YBottom As Integer)
        ' dwmapi.dll exists only from Windows Vista (version 6) on, so this guard keeps older
        ' systems from failing to load it.
        If Environment.OSVersion.Version.Major >= 6 Then
            DwmIsCompositionEnabled(en)
            If en > 0 Then
                Dim MARGIN As New MARGIN_STRUCT(XLeft, XRight, YUp, YBottom)
                DwmExtendFrameIntoClientArea(FormHandle, MARGIN)
            End If

        End If
    End Sub
    ''' <summary>
    ''' Check if Aero Glass Effect is available 
    ''' </summary>
    ''' <value><c>true</c> if available (requires Vista or above) , otherwise, <c>false</c>.</value>
    Public Shared ReadOnly Property IsAEROAvailable() As Boolean
        Get

            ' If the version or composition check fails, no Return runs and the property gives the
            ' Boolean default, False.
            If Environment.OSVersion.Version.Major >= 6 Then
                DwmIsCompositionEnabled(en)
                If en > 0 Then
                    Return True
                End If
            End If
        End Get
    End Property
    ''' <summary>
    ''' Removes the title from title bar (WinXP not supported).
    ''' </summary>
    ''' <param name="FormHandle">Window handle. Use Me.handle from desired form</param>
    Public Shared Sub HideTitleBarContents(ByVal FormHandle As IntPtr)
        If Environment.OSVersion.Version.Major >= 6 Then
            DwmIsCompositionEnabled(en)
            If en > 0 Then
                Dim opt As New WTA_OPTIONS()
                ' Mask equals Flags, so exactly these three options are switched on and all others
                ' are left untouched.
                opt.Flags = WTNCA_NODRAWICON Or WTNCA_NODRAWCAPTION Or WTNCA_NOSYSMENU
                opt.Mask = WTNCA_NODRAWICON Or WTNCA_NODRAWCAPTION Or WTNCA_NOSYSMENU
                ' The size argument is the structure size, 8 bytes for two UInt32 fields.
                SetWindowThemeAttribute(FormHandle, WindowThemeAttributeType.WTA_NONCLIENT, opt, CUInt(Marshal.SizeOf(GetType(WTA_OPTIONS))))
            End If
        End If
    End Sub
End Class
End Namespace
