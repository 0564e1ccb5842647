Namespace DorbeLor
''' <summary>
''' Wraps the DWM and UxTheme calls. Each public member checks for Windows major version 6 or later
''' and for enabled composition before calling, so dwmapi.dll is never called on older systems.
''' </summary>
Public Class Aero

    ' Win32 API declarations.

    Private Declare Function DwmIsCompositionEnabled Lib "dwmapi.dll" (ByRef en As Integer) As Integer
    Private Declare Function DwmExtendFrameIntoClientArea Lib "dwmapi.dll" (hWnd As IntPtr, ByRef margins As MARGIN_STRUCT) As Integer
    Declare Function SetWindowThemeAttribute Lib "UxTheme.dll" (hWnd As IntPtr, wtype As WindowThemeAttributeType, ByRef attributes As WTA_OPTIONS, size As UInteger) As Integer

    ''' <summary>
    ''' Layout is sequential, so the fields must stay in left, right, top, bottom order to match the
    ''' native structure.
    ''' </summary>
    Structure MARGIN_STRUCT ' structure for the DwmExtendFrameIntoClientArea() API.

        Public cxLeftWidth, cxRightWidth, cyTopHeight, cyBottomHeight As Integer

        Public Sub New(x1 As Integer, x2 As Integer, y1 As Integer, y2 As Integer)
            cxLeftWidth = x1 : cxRightWidth = x2 : cyTopHeight = y1 : cyBottomHeight = y2
        End Sub

    End Structure

    Enum WindowThemeAttributeType ' enumeration for the SetWindowThemeAttribute() API.

        WTA_NONCLIENT = 1

    End Enum

    ''' <summary>
    ''' Flags must stay before Mask to match the native field order.
    ''' </summary>
    Structure WTA_OPTIONS ' structure for the SetWindowThemeAttribute API.

        Dim Flags, Mask As UInteger

    End Structure

    Const WM_NCLBUTTONDOWN As Int16 = 161
    Const HTCAPTION As Long = 2
    Const WTNCA_NODRAWCAPTION As UInteger = 1 ' for the WTA_OPTIONS structure.
    Const WTNCA_NODRAWICON As UInteger = 2 ' for the WTA_OPTIONS structure.
    Const WTNCA_NOSYSMENU As UInteger = 4 ' for the WTA_OPTIONS structure.
    Const WTNCA_NOMIRRORHELP As UInteger = 8 ' for the WTA_OPTIONS structure.

    ' Public sub and function code.

    Public Shared Sub AeroGlassFX(ByVal FormHandle As IntPtr, ByVal XLeft As Integer, ByVal XRight As Integer, _
        ByVal YUp As Integer, ByVal YBottom As Integer) ' draw the Vista Aero glass effect on the form.

        If Environment.OSVersion.Version.Major >= 6 Then
            ' The result goes into the shared field en, not a local, so every caller overwrites
            ' the same value.
            DwmIsCompositionEnabled(en)
            If en > 0 Then
                Dim m As New MARGIN_STRUCT(XLeft, XRight, YUp, YBottom)
                DwmExtendFrameIntoClientArea(FormHandle, m)
            End If
        End If

    End Sub

    ''' <summary>
    ''' The reading is False unless the branch below sets it, and each read refreshes en.
    ''' </summary>
    Public Shared ReadOnly Property IsAEROAvailable As Boolean ' False if Windows Vista or newer is not in use or composition is disabled.
        Get
            If Environment.OSVersion.Version.Major >= 6 Then
                DwmIsCompositionEnabled(en)
                If en > 0 Then
                    ' Assigning to the property name sets the return value. No Else is needed
                    ' because a Boolean result starts as False.
                    IsAEROAvailable = True
                End If
            End If
        End Get
    End Property

    Public Shared Sub HideTitleBarContents(ByVal FormHandle As IntPtr) ' deletes windows 7's title bar contents.

        If Environment.OSVersion.Version.Major >= 6 Then
            DwmIsCompositionEnabled(en)
            If en > 0 Then
                Dim wta_options As New WTA_OPTIONS
                With wta_options
                    ' Mask picks which bits Flags applies to. Both carry the same three bits, so
                    ' the mirror-help setting is left unchanged.
                    .Flags = WTNCA_NODRAWCAPTION Or WTNCA_NODRAWICON Or WTNCA_NOSYSMENU
                    .Mask = WTNCA_NODRAWCAPTION Or WTNCA_NODRAWICON Or WTNCA_NOSYSMENU
                End With
                ' The size is taken from the managed structure, which holds two UIntegers, so 8
                ' bytes.
                SetWindowThemeAttribute(FormHandle, WindowThemeAttributeType.WTA_NONCLIENT, _
                    wta_options, CUInt(Runtime.InteropServices.Marshal.SizeOf(GetType(WTA_OPTIONS))))
            End If
        End If

    End Sub

    ''' <summary>
    ''' Holds the last composition reading, where a value above 0 means enabled. It is shared and
    ''' rewritten by every check.
    ''' </summary>
    Public Shared en As Integer

End Class
End Namespace
