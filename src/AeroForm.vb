' Extends the DWM glass frame over a form, draws chosen labels as glowing text on that glass, and
' runs a shooting game on the same form. A hidden HookWindow relays DWM composition and
' colorization messages to the form, which turns them into its own Aero events and re-applies or
' removes the glass. Load restores a saved score, weapon locks and two menu choices from a file
' under Documents, and FormClosed writes them back in the same line order. Starting a game hides
' the menu, sizes the form to the screen, runs Game to set the weapon's timers and magazine, and
' then starts a background thread that walks the insect picture toward random points until
' StopGame disables TimerChrono. Mouse handlers and three timers share Ammo, Playerscore and
' WeaponChoosen, and each shot is gated on TimerROF and TimerReload both being off.
Imports System.Windows.Forms
Imports System.Runtime.InteropServices
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
Imports System.Security.Cryptography
Imports System.Text
Imports System.IO
Imports System.ComponentModel
''' <summary>
''' Field initializers such as WindowListener, MaxX and MaxY run when the form is constructed, so
''' the listener window exists and the screen size is fixed before Load.
''' </summary>
Public Class AeroForm
    Public Sub New()

        ' In Visual Basic the instance field initializers have already run by this point, so the
        ' native listener window is created before any designer control.
        Me.InitializeComponent()
    End Sub

    ''' <summary>
    ''' A window that exists only as a native handle and receives DWM notifications for the form. It
    ''' is created with default CreateParams, so it has no parent. The form subscribes to it through
    ''' the WithEvents field WindowListener.
    ''' </summary>
    Public Class HookWindow
        Inherits NativeWindow

        Public Event MessageArrived(ByVal sender As Object, ByVal e As EventArgs)

        ''' <summary>
        ''' Composition on or off arrives as this message; WndProc treats it the same as the
        ''' non-client rendering change below.
        ''' </summary>
        Private Const WM_DWMCOMPOSITIONCHANGED As Integer = &H31E

        Public Sub New()
            Dim cp As New CreateParams
            cp.Caption = String.Empty

            ' Without a handle the window gets no messages, so WndProc would never run and neither
            ' event would fire.
            Me.CreateHandle(cp)
        End Sub

        Public Event ColorChanged()

        Private Const WM_DWMNCRENDERINGCHANGED As Integer = &H31F ' This message is Vista specific
        Private Const WM_DWMCOLORIZATIONCOLORCHANGED As Integer = &H320 ' This message is Vista specific
        ''' <summary>
        ''' Composition and non-client rendering changes raise MessageArrived, and colorization
        ''' changes raise ColorChanged. Each message, matched or not, still goes to MyBase.WndProc
        ''' afterwards, so default handling is kept.
        ''' </summary>
        Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
            If (m.Msg = WM_DWMCOMPOSITIONCHANGED) Or (m.Msg = WM_DWMNCRENDERINGCHANGED) Then
                RaiseEvent MessageArrived(Me, New EventArgs)
            End If
            If (m.Msg = WM_DWMCOLORIZATIONCOLORCHANGED) Then
                RaiseEvent ColorChanged()
            End If

            MyBase.WndProc(m)
        End Sub
    End Class

    ''' <summary>
    ''' Platform-invoke declarations for dwmapi, gdi32 and UxTheme, with the structures and flag
    ''' constants they take. With PreserveSig set to False, a failing HRESULT from the attributed
    ''' DWM calls is raised as an exception. This is why the AeroEnabled setter wraps
    ''' DwmEnableComposition in Try.
    ''' </summary>
    Public Class AeroAPIs

        <DllImport("dwmapi.dll", PreserveSig:=False)> _
        Public Shared Function DwmEnableComposition(ByVal bEnable As Boolean) As Object
        End Function

        <DllImport("dwmapi.dll", PreserveSig:=False)> _
        Public Shared Function DwmEnableBlurBehindWindow(ByVal hWnd As System.IntPtr,
                                                         ByVal pBlurBehind As Dwm_BlurBehind) As Integer
        End Function

        <DllImport("dwmapi.dll", PreserveSig:=False)> _
        Public Shared Function DwmGetColorizationColor(ByVal pcrColorization As Integer,
                                                       <MarshalAs(UnmanagedType.Bool)> ByVal pfOpaqueBlend As Boolean) As Object
        End Function

        <DllImport("dwmapi.dll", PreserveSig:=False)> _
        Public Shared Function DwmRegisterThumbnail(ByVal dest As IntPtr,
                                                    ByVal source As IntPtr) As IntPtr
        End Function

        <DllImport("dwmapi.dll", PreserveSig:=False)> _
        Public Shared Function DwmUnregisterThumbnail(ByVal hThumbnail As IntPtr) As Object
        End Function

        <DllImport("dwmapi.dll", PreserveSig:=False)> _
        Public Shared Function DwmUpdateThumbnailProperties(ByVal hThumbnail As IntPtr,
                                                            ByVal props As Dwm_ThumbnailProperties) As Object
        End Function

        <DllImport("dwmapi.dll", PreserveSig:=False)> _
        Public Shared Function DwmQueryThumbnailSourceSize(ByVal hThumbnail As IntPtr,
                                                           ByVal size As Size) As Object
        End Function

        ''' <summary>
        ''' Sequential layout lets this marshal as a Win32 RECT, whose fields are edges rather than
        ''' a size.
        ''' </summary>
        <StructLayout(LayoutKind.Sequential)> _
        Public Structure RECT
            Public Left As Integer
            Public Top As Integer
            Public Right As Integer
            Public Bottom As Integer

            ''' <summary>
            ''' Takes right and bottom edges, not width and height. DrawTextGlow relies on this when
            ''' it builds the drawing and copy rectangles.
            ''' </summary>
            Public Sub New(ByVal iLeft As Integer, ByVal iTop As Integer, ByVal iRight As Integer, ByVal iBottom As Integer)
                Me.Left = iLeft
                Me.Top = iTop
                Me.Right = iRight
                Me.Bottom = iBottom
            End Sub
        End Structure

        <StructLayout(LayoutKind.Sequential)> _
        Structure RGBQUAD
            Public rgbBlue As Byte
            Public rgbGreen As Byte
            Public rgbRed As Byte
            Public rgbReserved As Byte
        End Structure

        ''' <summary>
        ''' The field order follows the Win32 header. DrawTextGlow fills biSize with Marshal.SizeOf
        ''' before the structure is passed, so GDI can check it.
        ''' </summary>
        <StructLayout(LayoutKind.Sequential)> _
        Structure BITMAPINFOHEADER
            Public biSize As Integer
            Public biWidth As Integer
            Public biHeight As Integer
            Public biPlanes As Short
            Public biBitCount As Short
            Public biCompression As Integer
            Public biSizeImage As Integer
            Public biXPelsPerMeter As Integer
            Public biYPelsPerMeter As Integer
            Public biClrUsed As Integer
            Public biClrImportant As Integer
        End Structure

        ''' <summary>
        ''' The header followed by one colour entry, passed by reference to CreateDIBSection.
        ''' </summary>
        <StructLayout(LayoutKind.Sequential)> _
        Public Structure BITMAPINFO
            Public bmiHeader As BITMAPINFOHEADER
            Public bmiColors As RGBQUAD
        End Structure

        ''' <summary>
        ''' Mirrors the theme text options block. dwSize must hold the marshalled size, and dwFlags
        ''' tells DrawThemeTextEx which of the later fields to read. DrawTextGlow sets only the text
        ''' colour, the glow size and the composited flag.
        ''' </summary>
        <StructLayout(LayoutKind.Sequential)> _
        Public Structure S_DTTOPTS
            Public dwSize As Integer
            Public dwFlags As Integer
            Public crText As Integer
            Public crBorder As Integer
            Public crShadow As Integer
            Public iTextShadowType As Integer
            Public ptShadowOffset As Point
            Public iBorderSize As Integer
            Public iFontPropId As Integer
            Public iColorPropId As Integer
            Public iStateId As Integer
            Public fApplyOverlay As Boolean
            Public iGlowSize As Integer
            Public pfnDrawTextCallback As Integer
            Public lParam As IntPtr
        End Structure

        Public Declare Function CreateDIBSection Lib "gdi32.dll" (ByVal hdc As IntPtr, ByRef pbmi As BITMAPINFO, ByVal iUsage As UInt32, ByVal ppvBits As Int32, ByVal hSection As IntPtr, ByVal dwOffset As UInt32) As IntPtr

        Public Declare Function CreateCompatibleDC Lib "gdi32.dll" (ByVal hDC As IntPtr) As IntPtr

        Public Declare Function SelectObject Lib "gdi32.dll" (ByVal hDC As IntPtr, ByVal hObject As IntPtr) As IntPtr

        Public Declare Function DeleteObject Lib "gdi32.dll" (ByVal hObject As IntPtr) As Boolean

        Public Declare Function DeleteDC Lib "gdi32.dll" (ByVal hdc As IntPtr) As Boolean

        Public Declare Function BitBlt Lib "gdi32.dll" (ByVal hdc As IntPtr, ByVal nXDest As Integer, ByVal nYDest As Integer, ByVal nWidth As Integer, ByVal nHeight As Integer, ByVal hdcSrc As IntPtr, ByVal nXSrc As Integer, ByVal nYSrc As Integer, ByVal dwRop As Integer) As Boolean

        ''' <summary>
        ''' Margins are passed by reference. ResetAeroGlass and ExceptFromAero are the callers, and
        ''' both return without calling it when composition is off.
        ''' </summary>
        Public Declare Function DwmExtendFrameIntoClientArea Lib "dwmapi.dll" (ByVal hWnd As IntPtr, ByRef margins As MARGINS) As Integer

        ''' <summary>
        ''' Declared as a Sub, so the result comes back only through the ByRef argument. AeroEnabled
        ''' calls it only on major version 6 or later, because older systems have no dwmapi.
        ''' </summary>
        Public Declare Sub DwmIsCompositionEnabled Lib "dwmapi.dll" (ByRef IsIt As Boolean)

        ''' <summary>
        ''' Unicode marshals the text as UTF-16. A character count of -1 tells the call to draw up
        ''' to the string's terminating null, which is what DrawTextGlow passes.
        ''' </summary>
        Public Declare Unicode Function DrawThemeTextEx Lib "UxTheme.dll" (ByVal hTheme As IntPtr, ByVal hdc As IntPtr, ByVal iPartId As Integer,
                                               ByVal iStateId As Integer,
                                               ByVal text As String,
                                               ByVal iCharCount As Integer,
                                               ByVal dwFlags As Integer,
                                               ByRef pRect As RECT,
                                               ByRef pOptions As S_DTTOPTS) As Integer

        ''' <summary>
        ''' Separate from the form-level HookWindow: it raises MessageArrived only for
        ''' WM_SYSCOLORCHANGE. Inside AeroForm the name HookWindow resolves to the outer class, so
        ''' WindowListener is not this type.
        ''' </summary>
        Public Class HookWindow
            Inherits NativeWindow

            Public Event MessageArrived(ByVal sender As Object, ByVal e As EventArgs)

            Public Sub New()
                Dim cp As New CreateParams

                Me.CreateHandle(cp)
            End Sub

            Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
                ' WM_SYSCOLORCHANGE is the constant declared in the enclosing AeroAPIs class.
                If m.Msg = WM_SYSCOLORCHANGE Then
                    RaiseEvent MessageArrived(Me, New EventArgs)
                End If

                MyBase.WndProc(m)
            End Sub
        End Class

#Region "Aero Constants"
        Public Const WM_SYSCOLORCHANGE As Integer = &H15

        ''' <summary>
        ''' The raster operation BitBlt uses to copy source pixels straight to the destination,
        ''' alpha included.
        ''' </summary>
        Public Const SRCCOPY As Integer = &HCC0020

        ''' <summary>
        ''' These bits are ORed into S_DTTOPTS.dwFlags. Each one turns on reading of the matching
        ''' option field.
        ''' </summary>
        Public Const DTT_TEXTCOLOR As Integer = (1)
        Public Const DTT_GLOWSIZE As Integer = (2048)
        Public Const DTT_COMPOSITED As Integer = (8192)
#End Region

#Region "Structures"
        ''' <summary>
        ''' The field order is Left, Right, Top, Bottom, as the Win32 MARGINS structure expects.
        ''' This differs from RECT's Left, Top, Right, Bottom, so values must be set by name.
        ''' </summary>
        <StructLayout(LayoutKind.Sequential)> _
        Public Structure MARGINS
            Public Left As Integer
            Public Right As Integer
            Public Top As Integer
            Public Bottom As Integer
        End Structure

        ''' <summary>
        ''' dwFlags says which of the following fields DWM reads; the constants below are its bits.
        ''' </summary>
        Public Structure Dwm_BlurBehind
            Public dwFlags As UInt64
            <MarshalAs(UnmanagedType.Bool)> _
            Public fEnable As Boolean
            Public hRegionBlur As IntPtr
            <MarshalAs(UnmanagedType.Bool)> _
            Public fTransitionOnMaximized As Boolean

            Public Const DWM_BB_ENABLE As UInt32 = &H1
            Public Const DWM_BB_BLURREGION As UInt32 = &H2
            Public Const DWM_BB_TRANSITIONONMAXIMIZED As UInt32 = &H4
        End Structure

        ''' <summary>
        ''' As with blur-behind, dwFlags selects which of the destination, source, opacity,
        ''' visibility and client-area fields are applied. The constants are its bits.
        ''' </summary>
        Public Structure Dwm_ThumbnailProperties
            Public dwFlags As UInt64
            Public rcDestination As RECT
            Public rcSource As RECT
            Public opacity As Byte
            <MarshalAs(UnmanagedType.Bool)>
            Public fVisible As Boolean
            <MarshalAs(UnmanagedType.Bool)>
            Public fSourceClientAreaOnly As Boolean

            Public Const DWM_TNP_RECTDESTINATION As UInt32 = &H1
            Public Const DWM_TNP_RECTSOURCE As UInt32 = &H2
            Public Const DWM_TNP_OPACITY As UInt32 = &H4
            Public Const DWM_TNP_VISIBLE As UInt32 = &H8
            Public Const DWM_TNP_SOURCECLIENTAREAONLY As UInt32 = &H10
        End Structure

#End Region
    End Class
#Region "Aero"
    ''' <summary>
    ''' Labels registered through ShowLabel. Each one is hidden and redrawn as glowing text on every
    ''' Paint while Aero is on. Registering the same label twice draws it twice.
    ''' </summary>
    Dim Labels As Label() = New Label() {}

    ''' <summary>
    ''' WithEvents wires the Handles clauses of WindowListener_ColorChanged and
    ''' WindowListener_MessageArrived to this instance.
    ''' </summary>
    Dim WithEvents WindowListener As HookWindow = New HookWindow

#Region "Properties and Variables"
    ''' <summary>
    ''' Passed as the format flags to DrawThemeTextEx for every registered label. The default
    ''' centres one line both ways and prints an ampersand literally.
    ''' </summary>
    Public Property TextDrawAlign As TextFormatFlags = TextFormatFlags.HorizontalCenter Or TextFormatFlags.NoPrefix Or TextFormatFlags.SingleLine Or TextFormatFlags.VerticalCenter

#Region "Aero"

#Region "Private Variables"
#Region "Aero"
    ''' <summary>
    ''' The last composition state seen by WindowListener_MessageArrived. It starts False, so the
    ''' first message that finds composition on raises AeroEffectEnabled.
    ''' </summary>
    Dim IsGlassEnabled As Boolean
#End Region
#End Region

#Region "Public Properties"
#Region "Category : Aero"
    ''' <summary>
    ''' Read by both Aero event handlers. When False, losing or regaining composition raises the
    ''' events but neither restores the background image nor re-extends the glass.
    ''' </summary>
    <DefaultValue(True), Category("Aero"), Description("Is Automatical change AeroBackgound to True when Aero is Enable?")> _
    Public Property AutoAeroChange As Boolean = True

    ''' <summary>
    ''' The getter asks DWM each time rather than caching, so it always reflects the current desktop
    ''' state. The setter asks DWM to switch composition.
    ''' </summary>
    <DefaultValue(True), Category("Aero"), Description("Is Aero Glass Enabled?")> _
    Public Property AeroEnabled As Boolean
        Get
            ' Is it not vista?
            If Environment.OSVersion.Version.Major < 6 Then Return False

            Dim Enabled As Boolean

            ' Get the status (Enabled or Disabled)
            AeroAPIs.DwmIsCompositionEnabled(Enabled)

            Return Enabled
        End Get
        Set(ByVal value As Boolean)
            ' DwmEnableComposition changes desktop composition, not just this form. Skipping it in
            ' design mode keeps the designer from switching composition when it applies the
            ' property value.
            If Me.DesignMode Then Exit Property
           
            ' A failing HRESULT is raised because of PreserveSig False. It is swallowed here, so a
            ' refused switch leaves composition as it was.
            Try
                AeroAPIs.DwmEnableComposition(value)

            Catch ex As Exception

            End Try
        End Set
    End Property

    ''' <summary>
    ''' Copied into iGlowSize on every DrawTextGlow call, so a change applies on the next paint.
    ''' </summary>
    <DefaultValue(9), Category("Aero"), Description("Sets Labels Glow Value.")> _
    Public Property GlowValue As Integer = 9

    ''' <summary>
    ''' When True, Load registers each Label in Me.Controls. Labels inside containers are not in
    ''' that collection and are not registered.
    ''' </summary>
    <DefaultValue(True), Category("Aero"), Description("Is Automatical call ShowLabel for Labels?" & vbNewLine & _
                                                           "It can be slow in big forms.")> _
    Public Property AutoShowLabels As Boolean = True

    ''' <summary>
    ''' Reads the DWM colorization value for the current user on each access and returns it as a
    ''' colour.
    ''' </summary>
    <Category("Aero"), Description("Current Aero Color.")>
    Public Shared ReadOnly Property CurrentAeroColor As Color
        Get
            ' When the value name is missing from the key, the default text "00000000" is returned
            ' instead.
            Dim value As Object = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Microsoft\Windows\DWM", _
                                                                "ColorizationColor", _
                                                                "00000000")

            ' A DWORD comes back as an Integer, and its decimal text is parsed back into an Int32.
            ' Example: a stored -1 becomes ARGB FFFFFFFF, opaque white; the default text gives 0,
            ' fully transparent black.
            Dim ArgbValue As Integer = _
            Convert.ToInt32(CLng(value.ToString), 10)

            ' FromArgb treats the top byte as alpha, so the stored value's high byte becomes the
            ' colour's transparency.
            Return Color.FromArgb(ArgbValue)
        End Get
    End Property

    ''' <summary>
    ''' Both directions use the ColorizationOpaqueBlend value: 0 maps to True and any other number
    ''' to False.
    ''' </summary>
    <DefaultValue(True), Category("Aero"), Description("Aero Glass Enabled.")>
    Public Property AeroGlassEnabled As Boolean
        Get
            ' When the value is absent, the default text "00000001" compares as 1, so the getter
            ' returns False.
            Dim value As Object = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Microsoft\Windows\DWM", _
                                                    "ColorizationOpaqueBlend", _
                                                                "00000001")
            ' A late-bound numeric comparison, because the registry value is typed as Object.
            If value = 0 Then
                Return True
            Else
                Return False
            End If
        End Get
        Set(value As Boolean)
            ' The strings are stored with kind DWord, so SetValue converts them to the numbers 0
            ' and 1.
            If value Then
                My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Microsoft\Windows\DWM", _
                              "ColorizationOpaqueBlend", _
                              "00000000", _
                              Microsoft.Win32.RegistryValueKind.DWord)
            Else
                My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Microsoft\Windows\DWM", _
                              "ColorizationOpaqueBlend", _
                              "00000001", _
                              Microsoft.Win32.RegistryValueKind.DWord)
            End If

        End Set
    End Property
#End Region

#End Region
#End Region
#End Region

#Region "Events"
    ''' <summary>
    ''' Raised by WindowListener_MessageArrived only when composition goes from off to on.
    ''' </summary>
    <Category("Aero"), Description("Occurs when Areo Turn on.")> _
    Public Event AeroEffectEnabled As AeroEffectEnabledEventHandler
    Public Delegate Sub AeroEffectEnabledEventHandler(ByVal sender As Object, ByVal e As EventArgs)

    <Category("Aero"), Description("Occurs when Areo Turn off.")> _
    Public Event AeroEffectDisabled As AeroEffectDisabledEventHandler
    Public Delegate Sub AeroEffectDisabledEventHandler(ByVal sender As Object, ByVal e As EventArgs)

    ''' <summary>
    ''' Raised from WindowListener_ColorChanged with the colour and glass state read from the
    ''' registry at that moment.
    ''' </summary>
    <Category("Aero"), Description("Occurs when Aero Color changed.")> _
    Public Event AeroColorOrGlassChanged As AeroColorOrGlassChangedEventHandler
    Public Delegate Sub AeroColorOrGlassChangedEventHandler(ByVal Sender As Object,
                                                            ByVal NewColor As Color,
                                                            ByVal GlassEnabled As Boolean)

#End Region

#Region "Methods"
#Region "Aero"
    ''' <summary>
    ''' ResetAeroGlass clears BackgroundImage, so when composition goes away the image saved at Load
    ''' is put back.
    ''' </summary>
    Private Sub AeroForm_AeroEffectDisabled(ByVal sender As Object, ByVal e As EventArgs) Handles Me.AeroEffectDisabled
        If Me.DesignMode Then Exit Sub

        If AutoAeroChange = True Then Me.BackgroundImage = RealBackGroundImage
    End Sub

    ''' <summary>
    ''' Composition returning does not restore the extended frame by itself, so the glass is
    ''' extended again here.
    ''' </summary>
    Private Sub AeroForm_AeroEffectEnabled(ByVal sender As Object, ByVal e As EventArgs) Handles Me.AeroEffectEnabled
        If Me.DesignMode Then Exit Sub

        If AutoAeroChange = True Then ResetAeroGlass()
    End Sub

    ''' <summary>
    ''' Rebuilds both values the same way as CurrentAeroColor and AeroGlassEnabled, then reports
    ''' them together in one event.
    ''' </summary>
    Private Sub WindowListener_ColorChanged() Handles WindowListener.ColorChanged
        Dim value As Object = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Microsoft\Windows\DWM", _
                                                        "ColorizationColor", _
                                                        "00000000")

        Dim ArgbValue As Integer = _
        Convert.ToInt32(CLng(value.ToString), 10)

        Dim NewColor As Color = Color.FromArgb(ArgbValue)

        Dim GlassEnabled As Boolean

        value = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Microsoft\Windows\DWM", _
                                                                "ColorizationOpaqueBlend", _
                                                                "00000001")
        ' A stored 0 counts as glass on; the default text "00000001" counts as off.
        If value = 0 Then
            GlassEnabled = True
        Else
            GlassEnabled = False
        End If

        RaiseEvent AeroColorOrGlassChanged(Me, NewColor, GlassEnabled)
    End Sub

    ''' <summary>
    ''' Edge detection: DWM sends these messages for several kinds of change, so events fire only
    ''' when the composition state differs from the last one seen. Example: starting from False, a
    ''' message with composition on raises AeroEffectEnabled and stores True; a second message still
    ''' on raises nothing.
    ''' </summary>
    Private Sub WindowListener_MessageArrived(ByVal sender As Object, ByVal e As EventArgs) Handles WindowListener.MessageArrived
        Dim AeroEnabled As Boolean = Me.AeroEnabled

        If AeroEnabled = True And IsGlassEnabled = False Then
            RaiseEvent AeroEffectEnabled(Me, New EventArgs)
        ElseIf AeroEnabled = False And IsGlassEnabled = True Then
            RaiseEvent AeroEffectDisabled(Me, New EventArgs)
        End If

        ' Stored after the comparison, so the next message compares against this state.
        IsGlassEnabled = AeroEnabled
    End Sub

    ''' <summary>
    ''' Makes the whole client area glass. With composition off it changes nothing, which keeps the
    ''' background image when there is no glass to show.
    ''' </summary>
    Public Sub ResetAeroGlass()
        If Me.AeroEnabled = False Then Exit Sub

        ' A background image would paint over the glass, so it is dropped. RealBackGroundImage
        ' keeps the copy used when composition turns off.
        Me.BackgroundImage = Nothing

        Dim margins As AeroAPIs.MARGINS = New AeroAPIs.MARGINS

        ' A negative margin on every side extends the frame over the entire client area.
        margins.Left = -1
        margins.Right = -1
        margins.Top = -1
        margins.Bottom = -1

        AeroAPIs.DwmExtendFrameIntoClientArea(Me.Handle, margins)
        ' Black client pixels are where the glass shows through, so the form's back colour must be
        ' black for the glass to be visible.
        MyBase.BackColor = Color.Black
    End Sub

    ''' <summary>
    ''' Extends glass from each form edge up to the given control, reaching InValue pixels into it
    ''' on every side, so only the control's interior stays unglazed.
    ''' </summary>
    Public Sub ExceptFromAero(ByVal Control As Control, Optional ByVal InValue As Integer = 3)
        If Me.AeroEnabled = False Then Exit Sub

        Me.BackgroundImage = Nothing

        ' Both rectangles are taken in screen coordinates, so the margins come out right even when
        ' the control sits inside a container.
        Dim FormRect As Rectangle = Me.RectangleToScreen(Me.ClientRectangle)
        Dim ControlRect As Rectangle = Control.RectangleToScreen(Control.ClientRectangle)

        Dim margins As AeroAPIs.MARGINS = New AeroAPIs.MARGINS

        ' Example: form client area (100,100)-(500,400) and control (150,120)-(450,380) with
        ' InValue 3 give Left 53, Right 53, Top 23 and Bottom 23.
        margins.Left = (ControlRect.Left - FormRect.Left) + InValue
        margins.Right = (FormRect.Right - ControlRect.Right) + InValue
        margins.Top = (ControlRect.Top - FormRect.Top) + InValue
        margins.Bottom = (FormRect.Bottom - ControlRect.Bottom) + InValue

        AeroAPIs.DwmExtendFrameIntoClientArea(Me.Handle, margins)
        MyBase.BackColor = Color.Black
    End Sub

    ''' <summary>
    ''' Draws text with a glow by rendering it into an off-screen 32-bit bitmap with
    ''' DrawThemeTextEx, then copying that bitmap onto the target. The bitmap is 15 pixels larger on
    ''' each side than bounds, so the glow has room outside the text rectangle.
    ''' </summary>
    Public Sub DrawTextGlow(ByVal Graphics As Graphics,
                    ByVal text As String,
                    ByVal fnt As Font,
                    ByVal bounds As Rectangle,
                    ByVal Clr As Color,
                    ByVal flags As TextFormatFlags)

        Dim ulOldBitmap As IntPtr = IntPtr.Zero
        Dim ulOldFont As IntPtr = IntPtr.Zero
        Dim hDC As IntPtr = Graphics.GetHdc
        ' An off-screen memory DC that the bitmap and font are selected into, so the theme call
        ' draws into the bitmap rather than onto the screen.
        Dim hCompatibleDC As IntPtr = AeroAPIs.CreateCompatibleDC(hDC)

        Dim bmpInfo As AeroAPIs.BITMAPINFO = New AeroAPIs.BITMAPINFO

        ' The drawing rectangle covers the whole padded bitmap. Example: bounds at (20,40) sized
        ' 100x30 give a 130x60 bitmap and rect (0,0,130,60).
        Dim rect As AeroAPIs.RECT = New AeroAPIs.RECT(0, 0, bounds.Right - bounds.Left + 30, bounds.Bottom - bounds.Top + 30)
        ' The copy target is bounds grown by 15 pixels on each side. For the same example it is
        ' (5,25)-(135,85), so the bitmap's centre at 65 lands at 5+65 = 70, the centre of bounds.
        Dim recReturn As AeroAPIs.RECT = New AeroAPIs.RECT(bounds.Left - 15, bounds.Top - 15, bounds.Right + 15, bounds.Bottom + 15)

        ' ToHfont creates a GDI font that must be freed with DeleteObject, which happens in the
        ' Finally below, also when drawing fails.
        Dim ulFont As IntPtr = fnt.ToHfont
        Dim hBmp As IntPtr = IntPtr.Zero
        Try
            ' The theme handle for the active window caption supplies the text style. If the
            ' renderer or any later step throws, the Catch swallows it: nothing is drawn, but
            ' Finally still frees the handles.
            Dim rend As New System.Windows.Forms.VisualStyles.VisualStyleRenderer(Windows.Forms.VisualStyles.VisualStyleElement.Window.Caption.Active)
            'Fill in your options
            bmpInfo.bmiHeader.biSize = System.Runtime.InteropServices.Marshal.SizeOf(bmpInfo.bmiHeader)
            bmpInfo.bmiHeader.biWidth = bounds.Width + 30
            ' A negative height makes a top-down bitmap, so row 0 is the top, as in the RECT
            ' coordinates used for drawing and copying.
            bmpInfo.bmiHeader.biHeight = -bounds.Height - 30
            bmpInfo.bmiHeader.biPlanes = 1
            bmpInfo.bmiHeader.biBitCount = 32

            ' A usage of 0 is DIB_RGB_COLORS. The bitmap is created against the target DC but is
            ' drawn into only through the memory DC.
            hBmp = AeroAPIs.CreateDIBSection(hDC, bmpInfo, &H0, Nothing, IntPtr.Zero, &H0)
            ' SelectObject returns the object previously selected. Both previous handles are kept
            ' so Finally can put them back before anything is deleted, because GDI objects still
            ' selected into a DC must not be deleted.
            ulOldBitmap = AeroAPIs.SelectObject(hCompatibleDC, hBmp)
            ulOldFont = AeroAPIs.SelectObject(hCompatibleDC, ulFont)

            Dim dttOpts As New AeroAPIs.S_DTTOPTS
            'Fill in your options
            dttOpts.dwSize = System.Runtime.InteropServices.Marshal.SizeOf(dttOpts)
            ' DTT_COMPOSITED makes the text come out with alpha so it shows on glass. The other
            ' two flags make the call read crText and iGlowSize.
            dttOpts.dwFlags = AeroAPIs.DTT_TEXTCOLOR Or
                                AeroAPIs.DTT_COMPOSITED Or
                                AeroAPIs.DTT_GLOWSIZE
            ' ToWin32 yields the COLORREF layout with red in the lowest byte. Alpha is dropped.
            dttOpts.crText = ColorTranslator.ToWin32(Clr)
            dttOpts.iGlowSize = Me.GlowValue

            ' The form of the text is set by flags, normally TextDrawAlign, and rect is passed by
            ' reference.
            AeroAPIs.DrawThemeTextEx(rend.Handle, hCompatibleDC, 0, 0, text, -1, flags, rect, dttOpts)

            ' The copy size equals the bitmap size, 30 pixels larger than bounds in each
            ' direction, and it starts at the bitmap's top-left corner.
            AeroAPIs.BitBlt(hDC, recReturn.Left, recReturn.Top, recReturn.Right - recReturn.Left, recReturn.Bottom - recReturn.Top, hCompatibleDC, 0, 0, AeroAPIs.SRCCOPY)
        Catch ex As Exception

        Finally
            ' Cleanup order matters: the original font and bitmap are reselected first, then the
            ' DC is deleted, and only then are the font and bitmap freed.
            AeroAPIs.SelectObject(hCompatibleDC, ulOldFont)
            AeroAPIs.SelectObject(hCompatibleDC, ulOldBitmap)
            AeroAPIs.DeleteDC(hCompatibleDC)
            AeroAPIs.DeleteObject(ulFont)
            AeroAPIs.DeleteObject(hBmp)
            ' The HDC must be released before the Graphics object can be used or disposed again,
            ' also when the renderer above throws.
            Graphics.ReleaseHdc(hDC)
        End Try
    End Sub
#End Region
#End Region

    ''' <summary>
    ''' Array.Resize allocates a new array one slot longer and copies the old entries on every call.
    ''' Registering n labels therefore copies about n²/2 references in all.
    ''' </summary>
    Public Sub ShowLabel(ByVal Label As Label)
        Array.Resize(Labels, Labels.Length + 1)
        Labels(Labels.Length - 1) = Label
    End Sub

    ''' <summary>
    ''' Set at Load before ResetAeroGlass clears BackgroundImage, and put back by
    ''' AeroForm_AeroEffectDisabled.
    ''' </summary>
    Dim RealBackGroundImage As Image

    ''' <summary>
    ''' Draws registered labels as glowing text while composition is on; with composition off it
    ''' draws nothing.
    ''' </summary>
    Private Sub AeroForm_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles Me.Paint
        If Not Me.AeroEnabled Then Exit Sub

        For Each Lbl As Label In Labels
            ' Each label is hidden so its own painting does not cover the glow text drawn at its
            ' bounds. Bounds are in the parent's coordinates, which match the form's only for
            ' labels placed directly on it.
            Lbl.Visible = False
            DrawTextGlow(e.Graphics, Lbl.Text, Lbl.Font, Lbl.Bounds, Lbl.ForeColor, Me.TextDrawAlign)
        Next
    End Sub
#End Region

    ''' <summary>
    ''' The order matters: the background is saved before ResetAeroGlass clears it, labels are
    ''' registered, and defaults are chosen before the save file can replace them.
    ''' </summary>
    Private Sub AeroForm_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        RealBackGroundImage = Me.BackgroundImage

        ResetAeroGlass()

        If Me.AutoShowLabels = True Then
            For Each ctl As Object In Me.Controls
                If TypeOf ctl Is Label Then ShowLabel(ctl)
            Next
        End If

        ' Setting SelectedItem raises SelectedIndexChanged, so these defaults also set the
        ' pictures, and EASY sets DifficultySpeed to 30.
        ComboBoxSessionTime.SelectedItem = "120"
        ComboBoxDifficulty.SelectedItem = "EASY"

        Try
            ' Creates the whole folder path when it is missing and does nothing when it exists.
            ' This also lets FormClosed create the file later.
            Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\BraraVex Interactive\DesShooter\")
            Dim lineFromFile As String
            Dim lineFromFile2 As String
            Dim lineFromFile3 As String
            Dim lineFromFile4 As String
            Dim lineFromFile5 As String
            Dim lineFromFile6 As String
            Dim lineFromFile7 As String
            Dim lineFromFile8 As String
            Dim lineFromFile9 As String
            ' If the file does not exist, the constructor throws, the Catch below takes it, and
            ' every value keeps its default. ReadLine returns Nothing for each line past the end
            ' of a short file.
            Using reader As StreamReader = New StreamReader(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\BraraVex Interactive\DesShooter\User.ini")
                lineFromFile = reader.ReadLine
                lineFromFile2 = reader.ReadLine
                lineFromFile3 = reader.ReadLine
                lineFromFile4 = reader.ReadLine
                lineFromFile5 = reader.ReadLine
                lineFromFile6 = reader.ReadLine
                lineFromFile7 = reader.ReadLine
                lineFromFile8 = reader.ReadLine
                lineFromFile9 = reader.ReadLine
            End Using

            ' The assignments run in file order, and the Catch below swallows the first failure,
            ' leaving every later value at its default. If the score cannot be read, Decrypt
            ' returns an empty string, which Val reads as 0, so the lock flags and settings are
            ' still read.
            Playerscore = Val(Decrypt(lineFromFile, "YOUR_SAVE_FILE_KEY"))
            ' Each lock line is converted from text to Boolean, so the True and False text that
            ' FormClosed writes with ToString reads back as written.
            WeaponLockGLOCK18C = lineFromFile2
            WeaponLockRAGINGBULL = lineFromFile3
            WeaponLockUMP45 = lineFromFile4
            WeaponLockMP5 = lineFromFile5
            WeaponLockAK47 = lineFromFile6
            WeaponLockPSG1 = lineFromFile7
            ' The saved text picks the matching list entry, so the SelectedIndexChanged handlers
            ' update the pictures and the difficulty speed.
            ComboBoxSessionTime.SelectedItem = lineFromFile8
            ComboBoxDifficulty.SelectedItem = lineFromFile9
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Writes nine lines in the same order Load reads them. Only the score is encrypted; locks and
    ''' menu choices are plain text.
    ''' </summary>
    Private Sub AeroForm_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Try
            Using writer As StreamWriter = New StreamWriter(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\BraraVex Interactive\DesShooter\User.ini")
                ' The Integer score is turned into text before encryption. Example: 1250 becomes
                ' "1250", which Load decrypts and Val reads back as 1250; a negative score such as
                ' -35 round-trips the same way.
                writer.WriteLine(Encrypt(Playerscore, "YOUR_SAVE_FILE_KEY"))
                writer.WriteLine(WeaponLockGLOCK18C.ToString)
                writer.WriteLine(WeaponLockRAGINGBULL.ToString)
                writer.WriteLine(WeaponLockUMP45.ToString)
                writer.WriteLine(WeaponLockMP5.ToString)
                writer.WriteLine(WeaponLockAK47.ToString)
                writer.WriteLine(WeaponLockPSG1.ToString)
                ' WriteLine writes the selected item's text, or an empty line when nothing is
                ' selected.
                writer.WriteLine(ComboBoxSessionTime.SelectedItem)
                writer.WriteLine(ComboBoxDifficulty.SelectedItem)
            End Using
        Catch ex As Exception
            ' Any write failure, such as an inaccessible folder, is shown to the user, and the
            ' file may be left incomplete.
            MsgBox(ex.Message)
        End Try
    End Sub

    Public SendMail As Boolean = True
    ''' <summary>
    ''' Each block is a chain of flags: a letter sets the next flag only if the previous letter's
    ''' flag is already set, and other keys pressed in between do not break the chain. Example: M,
    ''' O, N, E, Y adds 500 points and clears that chain's flags.
    ''' </summary>
    Private Sub AeroForm_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode.ToString = "M" Then OKey = True
        If e.KeyCode.ToString = "O" And OKey = True Then NKey = True
        If e.KeyCode.ToString = "N" And NKey = True Then EKey = True
        If e.KeyCode.ToString = "E" And EKey = True Then YKey = True
        ' Only the last letter of a chain acts, and it clears its own flags, so the chain has to
        ' be typed again to repeat the reward.
        If e.KeyCode.ToString = "Y" And YKey = True Then
            MsgBox("500 POINTS UNLOCKED!")
            Playerscore += 500
            OKey = False
            NKey = False
            EKey = False
            YKey = False
        End If

        If e.KeyCode.ToString = "F" Then UKey = True
        If e.KeyCode.ToString = "U" And UKey = True Then CKey = True
        If e.KeyCode.ToString = "C" And CKey = True Then KKey = True
        If e.KeyCode.ToString = "K" And KKey = True Then IKey = True
        If e.KeyCode.ToString = "I" And IKey = True Then TKey = True
        If e.KeyCode.ToString = "T" And TKey = True Then
            MsgBox("ALL WEAPONS UNLOCKED!")
            WeaponLockGLOCK18C = False
            WeaponLockRAGINGBULL = False
            WeaponLockUMP45 = False
            WeaponLockMP5 = False
            WeaponLockAK47 = False
            WeaponLockPSG1 = False
            FKey = False
            UKey = False
            CKey = False
            KKey = False
            IKey = False
            TKey = False
        End If

        ' This block reuses OKey, NKey and EKey from the first chain, so its letters also advance
        ' that chain. Example: C, O, N, E, Y also reaches the 500-point award.
        If e.KeyCode.ToString = "C" Then OKey = True
        If e.KeyCode.ToString = "O" And OKey = True Then NKey = True
        If e.KeyCode.ToString = "N" And NKey = True Then SKey = True
        If e.KeyCode.ToString = "S" And SKey = True Then LKey = True
        If e.KeyCode.ToString = "L" And LKey = True Then EKey = True

        ' Escape ends a running game early, through the same StopGame that the countdown reaching
        ' zero calls.
        If GameStarted = "YES" Then
            If e.KeyCode.ToString = "Escape" Then
                StopGame()
            End If
        End If

    End Sub

    Dim OKey, NKey, EKey, YKey As Boolean
    Dim FKey, UKey, CKey, KKey, IKey, TKey As Boolean
    Dim SKey, LKey As Boolean
    Dim EscKey As Boolean
    ''' <summary>
    ''' A string key compared in Game, in the shot handlers and in TimerReload_Tick. Each branch
    ''' matches the exact text, so a new weapon needs the same text in all of them.
    ''' </summary>
    Dim WeaponChoosen As String = "DEAGLE"
    ''' <summary>
    ''' Holds "YES" while a game runs and "NO" otherwise; the form's mouse and auto-fire handlers
    ''' fire only on "YES".
    ''' </summary>
    Dim GameStarted As String = "NO"
    Dim Difficulty As String = "EASY"
    ''' <summary>
    ''' Milliseconds the mover thread sleeps after each one-pixel step: 30 for EASY, 10 for MEDIUM,
    ''' 0 for HARD. Example: at 30, a diagonal move of 100 pixels each way takes 100 loops of two
    ''' steps, about 6 seconds.
    ''' </summary>
    Dim DifficultySpeed As Integer = 30
    ''' <summary>
    ''' Loaded from the session-time choice when a game starts and decremented once per TimerChrono
    ''' tick.
    ''' </summary>
    Dim SecondLeft As Integer = 120
    ''' <summary>
    ''' Playerscore can go negative, because misses subtract points with no lower bound. Ammo counts
    ''' rounds left in the current magazine.
    ''' </summary>
    Dim Playerscore, Ammo As Integer
    ''' <summary>
    ''' True means locked. A purchase or the unlock key chain sets a lock to False, and FormClosed
    ''' saves the result.
    ''' </summary>
    Dim WeaponLockGLOCK18C As Boolean = True
    Dim WeaponLockRAGINGBULL As Boolean = True
    Dim WeaponLockUMP45 As Boolean = True
    Dim WeaponLockMP5 As Boolean = True
    Dim WeaponLockAK47 As Boolean = True
    Dim WeaponLockPSG1 As Boolean = True

    ''' <summary>
    ''' Computed once when the form is built, so later resolution changes are not seen. Example: a
    ''' 1920-wide primary screen with WorkingArea.X of 0 gives 1920.
    ''' </summary>
    Dim MaxX As Integer = (My.Computer.Screen.Bounds.Width) - (Screen.PrimaryScreen.WorkingArea.X)
    ''' <summary>
    ''' Example: a 1080-high primary screen with WorkingArea.Y of 0 gives 1040, that is 40 pixels
    ''' kept free below the play area.
    ''' </summary>
    Dim MaxY As Integer = (My.Computer.Screen.Bounds.Height) - (Screen.PrimaryScreen.WorkingArea.Y) - 40
    ''' <summary>
    ''' The upper bound is exclusive. Example: GetRandom(1, 9) returns 1 to 8, one value for each of
    ''' the eight bullet-hole images.
    ''' </summary>
    Public Function GetRandom(ByVal Min As Integer, ByVal Max As Integer) As Integer
        Return New Random().Next(Min, Max)
    End Function

    ''' <summary>
    ''' Shared instances reused by Encrypt and Decrypt. Both methods set Key and Mode on every call
    ''' before creating a transform, so each call uses the key it is given.
    ''' </summary>
    Private Shared DES As New TripleDESCryptoServiceProvider
    Private Shared MD5 As New MD5CryptoServiceProvider
    ''' <summary>
    ''' ASCII turns each non-ASCII character into a question mark before hashing. The 16-byte digest
    ''' is a valid two-key TripleDES key length.
    ''' </summary>
    Public Shared Function MD5Hash(value As String) As Byte()
        Return MD5.ComputeHash(ASCIIEncoding.ASCII.GetBytes(value))
    End Function
    ''' <summary>
    ''' Encrypts the ASCII bytes with TripleDES in ECB mode, so no IV is needed, and returns Base64
    ''' text that fits on one line.
    ''' </summary>
    Public Shared Function Encrypt(stringToEncrypt As String, key As String) As String
        DES.Key = MD5Hash(key)
        DES.Mode = CipherMode.ECB
        Dim buffer As Byte() = ASCIIEncoding.ASCII.GetBytes(stringToEncrypt)
        ' Default padding rounds the input up to 8-byte blocks. Example: "1250" is 4 bytes, padded
        ' to one 8-byte block, which Base64 turns into 12 characters.
        Return Convert.ToBase64String(DES.CreateEncryptor().TransformFinalBlock(buffer, 0, buffer.Length))
    End Function

    ''' <summary>
    ''' Reverses Encrypt with the same key derivation and mode. Any failure shows a message and
    ''' returns an empty string, including Nothing input, text that is not Base64, or a wrong key.
    ''' </summary>
    Public Shared Function Decrypt(encryptedString As String, key As String) As String
        Try
            DES.Key = MD5Hash(key)
            DES.Mode = CipherMode.ECB
            ' Throws for Nothing or malformed text, which the Catch turns into the empty result.
            Dim Buffer As Byte() = Convert.FromBase64String(encryptedString)
            Return ASCIIEncoding.ASCII.GetString(DES.CreateDecryptor().TransformFinalBlock(Buffer, 0, Buffer.Length))
        Catch ex As Exception
            MessageBox.Show("Failed to encrypt values.", "Failed!", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return ""
        End Try
    End Function

    'Weapons
    Private Sub PictureBox4_Click(sender As System.Object, e As System.EventArgs) Handles PictureBox4.Click
        ' The Desert Eagle has no lock, so choosing it never costs points.
        PictureBox1.Image = My.Resources.Weapon_DesertEagle
        WeaponChoosen = "DEAGLE"
        LabelWeaponName.Text = "Name : Desert Eagle"
    End Sub
    ''' <summary>
    ''' Each buy handler follows one pattern. If the weapon is locked and the score covers the
    ''' price, a Yes answer selects it, deducts the price, unlocks it and shows the new score in the
    ''' title. If the score is too low, a message shows score against price. If the weapon is
    ''' already unlocked, it is simply selected.
    ''' </summary>
    Private Sub PictureBox5_Click(sender As System.Object, e As System.EventArgs) Handles PictureBox5.Click
        If WeaponLockGLOCK18C = True Then
            ' Example: with 950 points the Glock 18C can be bought, leaving 150; with 799 only the
            ' shortage message appears.
            If Playerscore >= 800 Then
                Dim value = MsgBox("Would you like to purshase this weapon for 800 points ?", MsgBoxStyle.YesNo)
                If value = MsgBoxResult.Yes Then
                    PictureBox1.Image = My.Resources.Weapon_GLOCK18C
                    WeaponChoosen = "GLOCK18C"
                    LabelWeaponName.Text = "Name : Glock 18C"
                    Playerscore -= 800
                    WeaponLockGLOCK18C = False
                    Me.Text = "DesShooter - Main menu - " & Playerscore & " points"
                End If
            Else
                MsgBox("You do not have enough points to buy this weapon. (" & Playerscore & "/800)")
            End If
        ElseIf WeaponLockGLOCK18C = False Then
            PictureBox1.Image = My.Resources.Weapon_GLOCK18C
            WeaponChoosen = "GLOCK18C"
            LabelWeaponName.Text = "Name : Glock 18C"
        End If
    End Sub
    ''' <summary>
    ''' The same buy pattern at 1500 points.
    ''' </summary>
    Private Sub PictureBox6_Click(sender As System.Object, e As System.EventArgs) Handles PictureBox6.Click
        If WeaponLockRAGINGBULL = True Then
            If Playerscore >= 1500 Then
                Dim value = MsgBox("Would you like to purshase this weapon for 1500 points ?", MsgBoxStyle.YesNo)
                If value = MsgBoxResult.Yes Then
                    PictureBox1.Image = My.Resources.Weapon_RagingBull
                    WeaponChoosen = "RAGINGBULL"
                    LabelWeaponName.Text = "Name : Taurus Raging Bull"
                    Playerscore -= 1500
                    WeaponLockRAGINGBULL = False
                    Me.Text = "DesShooter - Main menu - " & Playerscore & " points"
                End If
            Else
                MsgBox("You do not have enough points to buy this weapon. (" & Playerscore & "/1500)")
            End If
        ElseIf WeaponLockRAGINGBULL = False Then
            PictureBox1.Image = My.Resources.Weapon_RagingBull
            WeaponChoosen = "RAGINGBULL"
            LabelWeaponName.Text = "Name : Taurus Raging Bull"
        End If       
    End Sub
    ''' <summary>
    ''' The same buy pattern at 2000 points.
    ''' </summary>
    Private Sub PictureBox7_Click(sender As System.Object, e As System.EventArgs) Handles PictureBox7.Click
        If WeaponLockUMP45 = True Then
            If Playerscore >= 2000 Then
                Dim value = MsgBox("Would you like to purshase this weapon for 2000 points ?", MsgBoxStyle.YesNo)
                If value = MsgBoxResult.Yes Then
                    PictureBox1.Image = My.Resources.Weapon_UMP45
                    WeaponChoosen = "UMP45"
                    LabelWeaponName.Text = "Name : UMP 45"
                    Playerscore -= 2000
                    WeaponLockUMP45 = False
                    Me.Text = "DesShooter - Main menu - " & Playerscore & " points"
                End If
            Else
                MsgBox("You do not have enough points to buy this weapon. (" & Playerscore & "/2000)")
            End If
        ElseIf WeaponLockUMP45 = False Then
            PictureBox1.Image = My.Resources.Weapon_UMP45
            WeaponChoosen = "UMP45"
            LabelWeaponName.Text = "Name : UMP 45"
        End If
    End Sub
    ''' <summary>
    ''' The same buy pattern at 2500 points.
    ''' </summary>
    Private Sub PictureBox8_Click(sender As System.Object, e As System.EventArgs) Handles PictureBox8.Click
        If WeaponLockMP5 = True Then
            If Playerscore >= 2500 Then
                Dim value = MsgBox("Would you like to purshase this weapon for 2500 points ?", MsgBoxStyle.YesNo)
                If value = MsgBoxResult.Yes Then
                    PictureBox1.Image = My.Resources.Weapon_MP5
                    WeaponChoosen = "MP5"
                    LabelWeaponName.Text = "Name : MP5"
                    Playerscore -= 2500
                    WeaponLockMP5 = False
                    Me.Text = "DesShooter - Main menu - " & Playerscore & " points"
                End If
            Else
                MsgBox("You do not have enough points to buy this weapon. (" & Playerscore & "/2500)")
            End If
        ElseIf WeaponLockMP5 = False Then
            PictureBox1.Image = My.Resources.Weapon_MP5
            WeaponChoosen = "MP5"
            LabelWeaponName.Text = "Name : MP5"
        End If
    End Sub
    ''' <summary>
    ''' The same buy pattern at 3000 points.
    ''' </summary>
    Private Sub PictureBox9_Click(sender As System.Object, e As System.EventArgs) Handles PictureBox9.Click
        If WeaponLockAK47 = True Then
            If Playerscore >= 3000 Then
                Dim value = MsgBox("Would you like to purshase this weapon for 3000 points ?", MsgBoxStyle.YesNo)
                If value = MsgBoxResult.Yes Then
                    PictureBox1.Image = My.Resources.Weapon_AK47
                    WeaponChoosen = "AK47"
                    LabelWeaponName.Text = "Name : AK-47"
                    Playerscore -= 3000
                    WeaponLockAK47 = False
                    Me.Text = "DesShooter - Main menu - " & Playerscore & " points"
                End If
            Else
                MsgBox("You do not have enough points to buy this weapon. (" & Playerscore & "/3000)")
            End If
        ElseIf WeaponLockAK47 = False Then
            PictureBox1.Image = My.Resources.Weapon_AK47
            WeaponChoosen = "AK47"
            LabelWeaponName.Text = "Name : AK-47"
        End If
    End Sub
    ''' <summary>
    ''' The same buy pattern at 4000 points, the highest price.
    ''' </summary>
    Private Sub PictureBox10_Click(sender As System.Object, e As System.EventArgs) Handles PictureBox10.Click
        If WeaponLockPSG1 = True Then
            If Playerscore >= 4000 Then
                Dim value = MsgBox("Would you like to purshase this weapon for 4000 points ?", MsgBoxStyle.YesNo)
                If value = MsgBoxResult.Yes Then
                    PictureBox1.Image = My.Resources.Weapon_PSG1
                    WeaponChoosen = "PSG1"
                    LabelWeaponName.Text = "Name : PSG-1"
                    Playerscore -= 4000
                    WeaponLockPSG1 = False
                    Me.Text = "DesShooter - Main menu - " & Playerscore & " points"
                End If
            Else
                MsgBox("You do not have enough points to buy this weapon. (" & Playerscore & "/4000)")
            End If
        ElseIf WeaponLockPSG1 = False Then
            PictureBox1.Image = My.Resources.Weapon_PSG1
            WeaponChoosen = "PSG1"
            LabelWeaponName.Text = "Name : PSG-1"
        End If
    End Sub
    'Quit
    Private Sub PictureBox3_Click(sender As System.Object, e As System.EventArgs) Handles PictureBox3.Click
        ' Closing raises FormClosed, which saves progress before the form goes away.
        Me.Close()
    End Sub
    Private Sub PictureBox11_Click(sender As System.Object, e As System.EventArgs) Handles PictureBox11.Click
        Contact.Show()
    End Sub
    ''' <summary>
    ''' Cycles 30 → 60 → 120 → 240 → 30. Any other selection is left unchanged. The picture follows
    ''' through SelectedIndexChanged.
    ''' </summary>
    Private Sub PictureBoxSessionTime_Click(sender As System.Object, e As System.EventArgs) Handles PictureBoxSessionTime.Click
        If ComboBoxSessionTime.SelectedItem = "30" Then
            ComboBoxSessionTime.SelectedItem = "60"
        ElseIf ComboBoxSessionTime.SelectedItem = "60" Then
            ComboBoxSessionTime.SelectedItem = "120"
        ElseIf ComboBoxSessionTime.SelectedItem = "120" Then
            ComboBoxSessionTime.SelectedItem = "240"
        ElseIf ComboBoxSessionTime.SelectedItem = "240" Then
            ComboBoxSessionTime.SelectedItem = "30"
        Else
        End If
    End Sub
    ''' <summary>
    ''' Keeps the picture in step with the selection, whether it was changed by the cycle above or
    ''' by Load.
    ''' </summary>
    Private Sub ComboBoxSessionTime_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles ComboBoxSessionTime.SelectedIndexChanged
        If ComboBoxSessionTime.SelectedItem = "30" Then
            PictureBoxSessionTime.Image = My.Resources.SessionTime30
        ElseIf ComboBoxSessionTime.SelectedItem = "60" Then
            PictureBoxSessionTime.Image = My.Resources.SessionTime60
        ElseIf ComboBoxSessionTime.SelectedItem = "120" Then
            PictureBoxSessionTime.Image = My.Resources.SessionTime120
        ElseIf ComboBoxSessionTime.SelectedItem = "240" Then
            PictureBoxSessionTime.Image = My.Resources.SessionTime240
        Else
        End If
    End Sub
    ''' <summary>
    ''' Cycles EASY → MEDIUM → HARD → EASY; the speed change happens in the SelectedIndexChanged
    ''' handler.
    ''' </summary>
    Private Sub PictureBoxDifficulty_Click(sender As System.Object, e As System.EventArgs) Handles PictureBoxDifficulty.Click
        If ComboBoxDifficulty.SelectedItem = "EASY" Then
            ComboBoxDifficulty.SelectedItem = "MEDIUM"
        ElseIf ComboBoxDifficulty.SelectedItem = "MEDIUM" Then
            ComboBoxDifficulty.SelectedItem = "HARD"
        ElseIf ComboBoxDifficulty.SelectedItem = "HARD" Then
            ComboBoxDifficulty.SelectedItem = "EASY"
        Else
        End If
    End Sub
    ''' <summary>
    ''' The mover thread reads DifficultySpeed before every sleep, so a new value takes effect on
    ''' its next step.
    ''' </summary>
    Private Sub ComboBoxDifficulty_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles ComboBoxDifficulty.SelectedIndexChanged
        If ComboBoxDifficulty.SelectedItem = "EASY" Then
            PictureBoxDifficulty.Image = My.Resources.Difficulty_Easy
            Difficulty = "EASY"
            DifficultySpeed = 30
        ElseIf ComboBoxDifficulty.SelectedItem = "MEDIUM" Then
            PictureBoxDifficulty.Image = My.Resources.Difficulty_Medium
            Difficulty = "MEDIUM"
            DifficultySpeed = 10
        ElseIf ComboBoxDifficulty.SelectedItem = "HARD" Then
            PictureBoxDifficulty.Image = My.Resources.Difficulty_Hard
            Difficulty = "HARD"
            DifficultySpeed = 0
        Else
        End If
    End Sub

#Region "Game"
    ''' <summary>
    ''' Starts a session from the menu. The order matters: Game sets up the weapon and the insect
    ''' before StartMove launches the mover.
    ''' </summary>
    Private Sub PictureBox2_Click(sender As System.Object, e As System.EventArgs) Handles PictureBox2.Click
        ' Any nonzero score, negative included, asks whether to keep it; answering No starts from
        ' 0.
        If Playerscore <> 0 Then
            Dim value = MsgBox("Do you wish to continue with your current score ? (" & Playerscore & " points)", MsgBoxStyle.YesNo)
            If value = MsgBoxResult.No Then
                Playerscore = 0
            End If
        End If
        ' The menu pictures are hidden so clicks during play reach the form or the insect.
        PictureBox1.Visible = False
        PictureBox2.Visible = False
        PictureBox3.Visible = False
        PictureBox4.Visible = False
        PictureBox5.Visible = False
        PictureBox6.Visible = False
        PictureBox7.Visible = False
        PictureBox8.Visible = False
        PictureBox9.Visible = False
        PictureBox10.Visible = False
        PictureBox11.Visible = False
        PictureBoxSessionTime.Visible = False
        PictureBoxDifficulty.Visible = False
        PictureBoxCartridge.Visible = True
        Me.Text = "DesShooter - Play!"
        GameStarted = "YES"

        ' The game window covers the primary screen less the offsets set when MaxX and MaxY were
        ' computed.
        Me.Size = New Size(MaxX, MaxY)
        ' The form is placed at the screen origin, which the bullet-hole placement relies on
        ' because it uses screen cursor coordinates.
        Me.Location = New Point(0, 0)
        Me.Cursor = Cursors.Cross

        Game()
        ' Started after Game() has positioned the insect and enabled TimerChrono, which the mover
        ' thread checks to keep running.
        StartMove()
    End Sub

    ''' <summary>
    ''' Sets up a session for the selected weapon. TimerROF sets the minimum time between shots,
    ''' TimerReload the reload time, and Ammo the magazine size. The cartridge picture is placed at
    ''' the bottom right. Does nothing unless GameStarted is "YES".
    ''' </summary>
    Public Sub Game()
        If GameStarted = "YES" Then
            ' The selected item text is converted to a number. Example: "120" starts a 120-tick
            ' countdown.
            SecondLeft = ComboBoxSessionTime.SelectedItem
            TimerChrono.Enabled = True
            If WeaponChoosen = "DEAGLE" Then
                My.Computer.Audio.Play(My.Resources.deagle_cock, AudioPlayMode.Background)
                ' Example: the Desert Eagle allows one shot per 900 ms, holds 7 rounds and reloads
                ' for 2500 ms.
                TimerROF.Interval = 900
                TimerReload.Interval = 2500
                Ammo = 7

                ' Each shot moves the cartridge picture 25 pixels down. Example: the Desert
                ' Eagle's 175-pixel picture starts at MaxY - 200 and after 7 shots sits at MaxY -
                ' 25.
                PictureBoxCartridge.Location = New Point(MaxX - 135, MaxY - 200)
                PictureBoxCartridge.Size = New Size(130, 175)
                PictureBoxCartridge.Image = My.Resources.Cartridge_DesertEagle

            ElseIf WeaponChoosen = "GLOCK18C" Then
                My.Computer.Audio.Play(My.Resources.glock_cock, AudioPlayMode.Background)
                TimerROF.Interval = 130
                TimerReload.Interval = 2500
                Ammo = 17

                PictureBoxCartridge.Location = New Point(MaxX - 135, MaxY - 450)
                PictureBoxCartridge.Size = New Size(130, 425)
                PictureBoxCartridge.Image = My.Resources.Cartridge_Glock18C

            ElseIf WeaponChoosen = "RAGINGBULL" Then
                My.Computer.Audio.Play(My.Resources.raging_cock, AudioPlayMode.Background)
                TimerROF.Interval = 1200
                TimerReload.Interval = 3000
                Ammo = 6

                PictureBoxCartridge.Location = New Point(MaxX - 140, MaxY - 175)
                PictureBoxCartridge.Size = New Size(130, 425)
                PictureBoxCartridge.Image = My.Resources.Cartridge_RagingBull

            ElseIf WeaponChoosen = "UMP45" Then
                My.Computer.Audio.Play(My.Resources.ump45_cock, AudioPlayMode.Background)
                TimerROF.Interval = 150
                TimerAutoFire.Interval = 150
                TimerReload.Interval = 2500
                Ammo = 25

                PictureBoxCartridge.Location = New Point(MaxX - 157, MaxY - 650)
                PictureBoxCartridge.Size = New Size(160, 625)
                PictureBoxCartridge.Image = My.Resources.Cartridge_UMP45

            ElseIf WeaponChoosen = "MP5" Then
                My.Computer.Audio.Play(My.Resources.mp5_cock, AudioPlayMode.Background)
                TimerROF.Interval = 130
                TimerAutoFire.Interval = 130
                TimerReload.Interval = 4300
                Ammo = 30

                PictureBoxCartridge.Location = New Point(MaxX - 157, MaxY - 775)
                PictureBoxCartridge.Size = New Size(160, 750)
                PictureBoxCartridge.Image = My.Resources.Cartridge_MP5

            ElseIf WeaponChoosen = "AK47" Then
                My.Computer.Audio.Play(My.Resources.ak47_cock, AudioPlayMode.Background)
                TimerROF.Interval = 200
                TimerAutoFire.Interval = 200
                TimerReload.Interval = 2500
                Ammo = 30

                PictureBoxCartridge.Location = New Point(MaxX - 173, MaxY - 775)
                PictureBoxCartridge.Size = New Size(175, 750)
                PictureBoxCartridge.Image = My.Resources.Cartridge_AK47

            ElseIf WeaponChoosen = "PSG1" Then
                TimerROF.Interval = 1500
                TimerReload.Interval = 6000
                Ammo = 5

                PictureBoxCartridge.Location = New Point(MaxX - 170, MaxY - 150)
                PictureBoxCartridge.Size = New Size(170, 150)
                PictureBoxCartridge.Image = My.Resources.Cartridge_PSG1
            End If
            ' Places the first insect and picks its first destination before StartMove launches
            ' the mover.
            RandomAfterShoot()
            PictureBoxInsect.Visible = True
        End If
    End Sub
#Region "Auto Fire"
    ''' <summary>
    ''' A click on the form rather than on the insect counts as a miss for single-shot weapons and
    ''' leaves a bullet hole. Clicks on the insect go to PictureBoxInsect_MouseDown instead.
    ''' </summary>
    Private Sub AeroForm_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDown
        If GameStarted = "YES" Then
            ' TimerROF being on means the cooldown after the last shot is still running, and
            ' TimerReload being on means a reload; either blocks the shot.
            If TimerROF.Enabled = False And TimerReload.Enabled = False Then
                Dim newBullet As New PictureBox
                newBullet.Name = "BulletHole"
                newBullet.Height = 32
                newBullet.Width = 32
                ' MousePosition is in screen coordinates, which works because the game places the
                ' form at (0,0). The 16-pixel offset is half of the hole's 32-pixel width.
                newBullet.Top = MousePosition.Y - 42
                newBullet.Left = MousePosition.X - 16

                newBullet.BackColor = Color.Transparent
                newBullet.Visible = True
                If WeaponChoosen = "DEAGLE" Then
                    TimerROF.Enabled = True
                    My.Computer.Audio.Play(My.Resources.deagle_fire, AudioPlayMode.Background)
                    ' Each shot slides the cartridge picture down 25 pixels to show one round
                    ' spent.
                    PictureBoxCartridge.Location = New Point(PictureBoxCartridge.Location.X, PictureBoxCartridge.Location.Y + 25)
                    ' Miss penalties differ by weapon: 5 for the Desert Eagle, 2 for the Glock
                    ' 18C, 10 for the Raging Bull and 20 for the PSG-1.
                    Playerscore -= 5
                    Ammo -= 1
                    If Ammo = 0 Then
                        TimerReload.Enabled = True
                        Me.Cursor = Cursors.WaitCursor
                        ' Sleep blocks the UI thread, so the wait cursor stays and nothing
                        ' repaints for this time. TimerReload_Tick later refills the magazine and
                        ' restores the crosshair.
                        System.Threading.Thread.Sleep(800)
                        My.Computer.Audio.Play(My.Resources.deagle_reload, AudioPlayMode.Background)
                        ' Puts the cartridge picture back at its starting place from Game.
                        PictureBoxCartridge.Location = New Point(MaxX - 135, MaxY - 200)
                    End If

                ElseIf WeaponChoosen = "GLOCK18C" Then
                    TimerROF.Enabled = True
                    My.Computer.Audio.Play(My.Resources.glock_fire, AudioPlayMode.Background)
                    PictureBoxCartridge.Location = New Point(PictureBoxCartridge.Location.X, PictureBoxCartridge.Location.Y + 25)
                    Playerscore -= 2
                    Ammo -= 1
                    If Ammo = 0 Then
                        TimerReload.Enabled = True
                        Me.Cursor = Cursors.WaitCursor
                        System.Threading.Thread.Sleep(500)
                        My.Computer.Audio.Play(My.Resources.glock_reload, AudioPlayMode.Background)
                        PictureBoxCartridge.Location = New Point(MaxX - 135, MaxY - 450)
                    End If

                ElseIf WeaponChoosen = "RAGINGBULL" Then
                    TimerROF.Enabled = True
                    My.Computer.Audio.Play(My.Resources.raging_fire, AudioPlayMode.Background)
                    PictureBoxCartridge.Location = New Point(PictureBoxCartridge.Location.X, PictureBoxCartridge.Location.Y + 25)
                    Playerscore -= 10
                    Ammo -= 1
                    If Ammo = 0 Then
                        TimerReload.Enabled = True
                        Me.Cursor = Cursors.WaitCursor
                        System.Threading.Thread.Sleep(1000)
                        My.Computer.Audio.Play(My.Resources.raging_reload, AudioPlayMode.Background)
                        PictureBoxCartridge.Location = New Point(MaxX - 140, MaxY - 175)
                    End If

                ElseIf WeaponChoosen = "UMP45" Then
                    ' Automatic weapons only start TimerAutoFire here. Exiting early skips the
                    ' bullet hole, because each auto-fire tick adds its own.
                    TimerAutoFire.Enabled = True
                    Exit Sub
                ElseIf WeaponChoosen = "MP5" Then
                    TimerAutoFire.Enabled = True
                    Exit Sub
                ElseIf WeaponChoosen = "AK47" Then
                    TimerAutoFire.Enabled = True
                    Exit Sub
                ElseIf WeaponChoosen = "PSG1" Then
                    TimerROF.Enabled = True
                    My.Computer.Audio.Play(My.Resources.psg1_fire, AudioPlayMode.Background)
                    PictureBoxCartridge.Location = New Point(PictureBoxCartridge.Location.X, PictureBoxCartridge.Location.Y + 25)
                    Playerscore -= 20
                    Ammo -= 1
                    If Ammo = 0 Then
                        TimerReload.Enabled = True
                        Me.Cursor = Cursors.WaitCursor
                        System.Threading.Thread.Sleep(1500)
                        My.Computer.Audio.Play(My.Resources.psg1_reload, AudioPlayMode.Background)
                        PictureBoxCartridge.Location = New Point(MaxX - 170, MaxY - 150)
                    End If
                End If

                ' GetRandom(1, 9) returns 1 to 8, so one of the eight images is always chosen and
                ' the hole is always added.
                Dim random As Integer = GetRandom(1, 9)
                If random = 1 Then
                    newBullet.BackgroundImage = My.Resources.bullet_hole_1
                    Me.Controls.Add(newBullet)
                ElseIf random = 2 Then
                    newBullet.BackgroundImage = My.Resources.bullet_hole_2
                    Me.Controls.Add(newBullet)
                ElseIf random = 3 Then
                    newBullet.BackgroundImage = My.Resources.bullet_hole_3
                    Me.Controls.Add(newBullet)
                ElseIf random = 4 Then
                    newBullet.BackgroundImage = My.Resources.bullet_hole_4
                    Me.Controls.Add(newBullet)
                ElseIf random = 5 Then
                    newBullet.BackgroundImage = My.Resources.bullet_hole_5
                    Me.Controls.Add(newBullet)
                ElseIf random = 6 Then
                    newBullet.BackgroundImage = My.Resources.bullet_hole_6
                    Me.Controls.Add(newBullet)
                ElseIf random = 7 Then
                    newBullet.BackgroundImage = My.Resources.bullet_hole_7
                    Me.Controls.Add(newBullet)
                ElseIf random = 8 Then
                    newBullet.BackgroundImage = My.Resources.bullet_hole_8
                    Me.Controls.Add(newBullet)
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Fires one automatic round per tick while the button is held and neither cooldown nor reload
    ''' is running. Whether the round hits is decided by the cursor's position relative to the
    ''' insect, not by which control was clicked.
    ''' </summary>
    Private Sub TimerAutoFire_Tick(sender As System.Object, e As System.EventArgs) Handles TimerAutoFire.Tick
        If GameStarted = "YES" Then
            If TimerROF.Enabled = False And TimerReload.Enabled = False Then
                Dim newBullet As New PictureBox
                newBullet.Name = "BulletHole"
                newBullet.Height = 32
                newBullet.Width = 32
                newBullet.Top = MousePosition.Y - 42
                newBullet.Left = MousePosition.X - 16
                newBullet.BackColor = Color.Transparent
                newBullet.Visible = True
                If WeaponChoosen = "UMP45" Then
                    ' The cursor position is converted from screen coordinates into the insect
                    ' picture's own coordinates.
                    Dim pnt As Point = PictureBoxInsect.PointToClient(System.Windows.Forms.Cursor.Position)
                    ' The hit box spans 64 pixels each side of the insect's top-left corner.
                    ' Example: a cursor at local (30,-10) hits, while (70,10) misses.
                    If pnt.X > -64 And pnt.X < 64 And pnt.Y > -64 And pnt.Y < 64 Then
                        TimerROF.Enabled = True
                        My.Computer.Audio.Play(My.Resources.ump45_fire, AudioPlayMode.Background)
                        PictureBoxCartridge.Location = New Point(PictureBoxCartridge.Location.X, PictureBoxCartridge.Location.Y + 25)
                        ' Hits with automatic weapons add 9 for the UMP 45, 14 for the MP5 and 29
                        ' for the AK-47, then move the insect.
                        Playerscore += 9
                        Ammo -= 1
                        If Ammo = 0 Then
                            TimerReload.Enabled = True
                            Me.Cursor = Cursors.WaitCursor
                            System.Threading.Thread.Sleep(500)
                            My.Computer.Audio.Play(My.Resources.ump45_reload, AudioPlayMode.Background)
                            PictureBoxCartridge.Location = New Point(MaxX - 157, MaxY - 650)
                        End If
                        RandomAfterShoot()
                    Else
                        TimerROF.Enabled = True
                        My.Computer.Audio.Play(My.Resources.ump45_fire, AudioPlayMode.Background)
                        PictureBoxCartridge.Location = New Point(PictureBoxCartridge.Location.X, PictureBoxCartridge.Location.Y + 25)
                        ' Misses with automatic weapons cost 1 for the UMP 45, 3 for the MP5 and 5
                        ' for the AK-47, and leave the insect where it is.
                        Playerscore -= 1
                        Ammo -= 1
                        If Ammo = 0 Then
                            TimerReload.Enabled = True
                            Me.Cursor = Cursors.WaitCursor
                            System.Threading.Thread.Sleep(500)
                            My.Computer.Audio.Play(My.Resources.ump45_reload, AudioPlayMode.Background)
                            PictureBoxCartridge.Location = New Point(MaxX - 157, MaxY - 650)
                        End If
                    End If
                ElseIf WeaponChoosen = "MP5" Then
                    Dim pnt1 As Point = PictureBoxInsect.PointToClient(System.Windows.Forms.Cursor.Position)
                    If pnt1.X > -64 And pnt1.X < 64 And pnt1.Y > -64 And pnt1.Y < 64 Then
                        TimerROF.Enabled = True
                        My.Computer.Audio.Play(My.Resources.mp5_fire, AudioPlayMode.Background)
                        PictureBoxCartridge.Location = New Point(PictureBoxCartridge.Location.X, PictureBoxCartridge.Location.Y + 25)
                        Playerscore += 14
                        Ammo -= 1
                        If Ammo = 0 Then
                            TimerReload.Enabled = True
                            Me.Cursor = Cursors.WaitCursor
                            System.Threading.Thread.Sleep(500)
                            My.Computer.Audio.Play(My.Resources.mp5_reload, AudioPlayMode.Background)
                            PictureBoxCartridge.Location = New Point(MaxX - 157, MaxY - 775)
                        End If
                        RandomAfterShoot()
                    Else
                        TimerROF.Enabled = True
                        My.Computer.Audio.Play(My.Resources.mp5_fire, AudioPlayMode.Background)
                        PictureBoxCartridge.Location = New Point(PictureBoxCartridge.Location.X, PictureBoxCartridge.Location.Y + 25)
                        Playerscore -= 3
                        Ammo -= 1
                        If Ammo = 0 Then
                            TimerReload.Enabled = True
                            Me.Cursor = Cursors.WaitCursor
                            System.Threading.Thread.Sleep(500)
                            My.Computer.Audio.Play(My.Resources.mp5_reload, AudioPlayMode.Background)
                            PictureBoxCartridge.Location = New Point(MaxX - 157, MaxY - 775)
                        End If
                    End If
                ElseIf WeaponChoosen = "AK47" Then
                    Dim pnt2 As Point = PictureBoxInsect.PointToClient(System.Windows.Forms.Cursor.Position)
                    If pnt2.X > -64 And pnt2.X < 64 And pnt2.Y > -64 And pnt2.Y < 64 Then
                        TimerROF.Enabled = True
                        My.Computer.Audio.Play(My.Resources.ak47_fire, AudioPlayMode.Background)
                        PictureBoxCartridge.Location = New Point(PictureBoxCartridge.Location.X, PictureBoxCartridge.Location.Y + 25)
                        Playerscore += 29
                        Ammo -= 1
                        If Ammo = 0 Then
                            TimerReload.Enabled = True
                            Me.Cursor = Cursors.WaitCursor
                            System.Threading.Thread.Sleep(500)
                            My.Computer.Audio.Play(My.Resources.ak47_reload, AudioPlayMode.Background)
                            PictureBoxCartridge.Location = New Point(MaxX - 173, MaxY - 775)
                        End If
                        RandomAfterShoot()
                    Else
                        TimerROF.Enabled = True
                        My.Computer.Audio.Play(My.Resources.ak47_fire, AudioPlayMode.Background)
                        PictureBoxCartridge.Location = New Point(PictureBoxCartridge.Location.X, PictureBoxCartridge.Location.Y + 25)
                        Playerscore -= 5
                        Ammo -= 1
                        If Ammo = 0 Then
                            TimerReload.Enabled = True
                            Me.Cursor = Cursors.WaitCursor
                            System.Threading.Thread.Sleep(500)
                            My.Computer.Audio.Play(My.Resources.ak47_reload, AudioPlayMode.Background)
                            PictureBoxCartridge.Location = New Point(MaxX - 173, MaxY - 775)
                        End If
                    End If
                End If
                ' Hits and misses both leave a hole at the cursor, chosen the same way as in
                ' AeroForm_MouseDown.
                Dim random As Integer = GetRandom(1, 9)
                If random = 1 Then
                    newBullet.BackgroundImage = My.Resources.bullet_hole_1
                    Me.Controls.Add(newBullet)
                ElseIf random = 2 Then
                    newBullet.BackgroundImage = My.Resources.bullet_hole_2
                    Me.Controls.Add(newBullet)
                ElseIf random = 3 Then
                    newBullet.BackgroundImage = My.Resources.bullet_hole_3
                    Me.Controls.Add(newBullet)
                ElseIf random = 4 Then
                    newBullet.BackgroundImage = My.Resources.bullet_hole_4
                    Me.Controls.Add(newBullet)
                ElseIf random = 5 Then
                    newBullet.BackgroundImage = My.Resources.bullet_hole_5
                    Me.Controls.Add(newBullet)
                ElseIf random = 6 Then
                    newBullet.BackgroundImage = My.Resources.bullet_hole_6
                    Me.Controls.Add(newBullet)
                ElseIf random = 7 Then
                    newBullet.BackgroundImage = My.Resources.bullet_hole_7
                    Me.Controls.Add(newBullet)
                ElseIf random = 8 Then
                    newBullet.BackgroundImage = My.Resources.bullet_hole_8
                    Me.Controls.Add(newBullet)
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Releasing the button anywhere on the form stops automatic fire.
    ''' </summary>
    Private Sub AeroForm_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseUp
        TimerAutoFire.Enabled = False
    End Sub
#End Region
    ''' <summary>
    ''' Clicks on the insect never reach AeroForm_MouseDown, so this is where single-shot hits are
    ''' scored. Unlike the form handler, it does not check GameStarted and adds no bullet hole.
    ''' </summary>
    Private Sub PictureBoxInsect_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles PictureBoxInsect.MouseDown
        If WeaponChoosen = "DEAGLE" Then
            If TimerROF.Enabled = False And TimerReload.Enabled = False Then
                TimerROF.Enabled = True
                My.Computer.Audio.Play(My.Resources.deagle_fire, AudioPlayMode.Background)
                PictureBoxCartridge.Location = New Point(PictureBoxCartridge.Location.X, PictureBoxCartridge.Location.Y + 25)
                ' Hit rewards: 9 for the Desert Eagle, 7 for the Glock 18C, 19 for the Raging Bull
                ' and 39 for the PSG-1. Each hit then moves the insect through RandomAfterShoot.
                Playerscore += 9
                Ammo -= 1
                If Ammo = 0 Then
                    TimerReload.Enabled = True
                    Me.Cursor = Cursors.WaitCursor
                    System.Threading.Thread.Sleep(800)
                    My.Computer.Audio.Play(My.Resources.deagle_reload, AudioPlayMode.Background)
                    PictureBoxCartridge.Location = New Point(MaxX - 135, MaxY - 200)
                End If
                RandomAfterShoot()
            End If
        ElseIf WeaponChoosen = "GLOCK18C" Then
            If TimerROF.Enabled = False And TimerReload.Enabled = False Then
                TimerROF.Enabled = True
                My.Computer.Audio.Play(My.Resources.glock_fire, AudioPlayMode.Background)
                PictureBoxCartridge.Location = New Point(PictureBoxCartridge.Location.X, PictureBoxCartridge.Location.Y + 25)
                Playerscore += 7
                Ammo -= 1
                If Ammo = 0 Then
                    TimerReload.Enabled = True
                    Me.Cursor = Cursors.WaitCursor
                    System.Threading.Thread.Sleep(500)
                    My.Computer.Audio.Play(My.Resources.glock_reload, AudioPlayMode.Background)
                    PictureBoxCartridge.Location = New Point(MaxX - 135, MaxY - 450)
                End If
                RandomAfterShoot()
            End If
        ElseIf WeaponChoosen = "RAGINGBULL" Then
            If TimerROF.Enabled = False And TimerReload.Enabled = False Then
                TimerROF.Enabled = True
                My.Computer.Audio.Play(My.Resources.raging_fire, AudioPlayMode.Background)
                PictureBoxCartridge.Location = New Point(PictureBoxCartridge.Location.X, PictureBoxCartridge.Location.Y + 25)
                Playerscore += 19
                Ammo -= 1
                If Ammo = 0 Then
                    TimerReload.Enabled = True
                    Me.Cursor = Cursors.WaitCursor
                    System.Threading.Thread.Sleep(1000)
                    My.Computer.Audio.Play(My.Resources.raging_reload, AudioPlayMode.Background)
                    PictureBoxCartridge.Location = New Point(MaxX - 140, MaxY - 175)
                End If
                RandomAfterShoot()
            End If
        ElseIf WeaponChoosen = "UMP45" Then
            ' For automatic weapons a press here only starts the timers; TimerAutoFire_Tick fires
            ' the rounds and applies its own hit test.
            If TimerROF.Enabled = False And TimerReload.Enabled = False Then
                TimerROF.Enabled = True
                TimerAutoFire.Enabled = True
            Else

            End If
        ElseIf WeaponChoosen = "MP5" Then
            If TimerROF.Enabled = False And TimerReload.Enabled = False Then
                TimerROF.Enabled = True
                TimerAutoFire.Enabled = True
            Else

            End If
        ElseIf WeaponChoosen = "AK47" Then
            If TimerROF.Enabled = False And TimerReload.Enabled = False Then
                TimerROF.Enabled = True
                TimerAutoFire.Enabled = True
            Else

            End If
        ElseIf WeaponChoosen = "PSG1" Then
            If TimerROF.Enabled = False And TimerReload.Enabled = False Then
                TimerROF.Enabled = True
                My.Computer.Audio.Play(My.Resources.psg1_fire, AudioPlayMode.Background)
                PictureBoxCartridge.Location = New Point(PictureBoxCartridge.Location.X, PictureBoxCartridge.Location.Y + 25)
                Playerscore += 39
                Ammo -= 1
                If Ammo = 0 Then
                    TimerReload.Enabled = True
                    Me.Cursor = Cursors.WaitCursor
                    System.Threading.Thread.Sleep(1500)
                    My.Computer.Audio.Play(My.Resources.psg1_reload, AudioPlayMode.Background)
                    PictureBoxCartridge.Location = New Point(MaxX - 170, MaxY - 150)
                End If
                RandomAfterShoot()
            End If
        End If

    End Sub
    ''' <summary>
    ''' Releasing over the insect stops automatic fire, just as releasing over the form does.
    ''' </summary>
    Private Sub PictureBoxInsect_MouseUp(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles PictureBoxInsect.MouseUp
        TimerAutoFire.Enabled = False
    End Sub
    ''' <summary>
    ''' Gives the insect a random picture and a random position, then picks a new destination for a
    ''' future mover.
    ''' </summary>
    Public Sub RandomAfterShoot()
        ' 0 to 4, one value per insect picture.
        Dim r As Integer = GetRandom(0, 5)
        If r = 0 Then
            PictureBoxInsect.BackgroundImage = My.Resources.insect_cockroach
        ElseIf r = 1 Then
            PictureBoxInsect.BackgroundImage = My.Resources.insect_flea
        ElseIf r = 2 Then
            PictureBoxInsect.BackgroundImage = My.Resources.insect_fly
        ElseIf r = 3 Then
            PictureBoxInsect.BackgroundImage = My.Resources.insect_termite
        ElseIf r = 4 Then
            PictureBoxInsect.BackgroundImage = My.Resources.insect_tick
        End If

        Dim randClass As New Random()

        ' Example: with MaxX 1920 and MaxY 1040, x falls in 0 to 1619 and y in 0 to 939. The
        ' margins keep the picture away from the right and bottom edges.
        Dim xPostion As Integer = randClass.Next(0, MaxX - 300)
        Dim YPosition As Integer = randClass.Next(0, MaxY - 100)

        PictureBoxInsect.Location = New Point(xPostion, YPosition)
        ' The running mover copied its destination when it started, so this new destination is
        ' used only by the next mover.
        NewInsectLocation()
    End Sub
    ''' <summary>
    ''' Written by NewInsectLocation on the UI thread or a mover thread, and read once by each new
    ''' mover at start.
    ''' </summary>
    Dim InsectDestinationX, InsectDestinationY As Integer
    ''' <summary>
    ''' Picks a destination in the same range RandomAfterShoot uses for positions.
    ''' </summary>
    Public Sub NewInsectLocation()
        Dim randClass As New Random()

        InsectDestinationX = randClass.Next(0, MaxX - 300)
        InsectDestinationY = randClass.Next(0, MaxY - 100)
    End Sub
    ''' <summary>
    ''' The most recently started mover thread. Older movers compare themselves with it and stop.
    ''' </summary>
    Dim Mover As Threading.Thread
    ''' <summary>
    ''' Starts a new background mover and makes it the current one.
    ''' </summary>
    Public Sub StartMove()

        ' instanciate the thread
        Dim t As New Threading.Thread(AddressOf InsectMove)
        ' Only the newest mover keeps running, so a quick restart does not leave two.
        Mover = t

        ' start the thread
        t.Start()

    End Sub
    ''' <summary>
    ''' Runs on its own thread. Each pass steps the insect at most one pixel on X and one on Y
    ''' through Invoke, sleeping DifficultySpeed after each step. Example: from (100,200) toward
    ''' (103,198) it passes (101,199) and (102,198), then arrives at (103,198).
    ''' </summary>
    Public Sub InsectMove()
        ' Copied once, so destinations chosen later do not redirect this mover.
        Dim MovingX As Integer = InsectDestinationX
        Dim MovingY As Integer = InsectDestinationY
        Dim flag As Boolean = False
        Try
            Do Until flag

                ' moving the PictureBox on the UI thread, so that a hit's new location is not lost
                If MovingX > PictureBoxInsect.Left Then
                    ' Invoke waits until the UI thread has run the step, so while the UI thread
                    ' sleeps during a reload the mover waits as well.
                    Me.Invoke(Sub() PictureBoxInsect.Left += 1)
                    Threading.Thread.Sleep(DifficultySpeed)

                ElseIf MovingX < PictureBoxInsect.Left Then
                    Me.Invoke(Sub() PictureBoxInsect.Left -= 1)
                    Threading.Thread.Sleep(DifficultySpeed)
                End If

                If MovingY > PictureBoxInsect.Top Then
                    Me.Invoke(Sub() PictureBoxInsect.Top += 1)
                    Threading.Thread.Sleep(DifficultySpeed)

                ElseIf MovingY < PictureBoxInsect.Top Then
                    Me.Invoke(Sub() PictureBoxInsect.Top -= 1)
                    Threading.Thread.Sleep(DifficultySpeed)
                End If

                ' detecting if PictureBox reach its new position
                If PictureBoxInsect.Top = MovingY AndAlso PictureBoxInsect.Left = MovingX Then
                    ' On arrival a new destination is chosen and a successor thread started. The
                    ' check below then finds that Mover is no longer this thread and ends this
                    ' one.
                    flag = True
                    NewInsectLocation()
                    StartMove()
                End If

                ' StopGame disables TimerChrono, and this check is what ends the mover thread, as
                ' does a newer mover. The loop has no other exit besides arrival.
                If TimerChrono.Enabled = False Or Mover IsNot Threading.Thread.CurrentThread Then
                    Exit Sub
                End If
            Loop
        Catch ex As InvalidOperationException
            ' Invoke throws once the form is closed or disposed; the mover ends with it.
        End Try

    End Sub
#End Region

#Region "Timers"
    ''' <summary>
    ''' Counts the session down once per tick, shows time left and score in the title, and ends the
    ''' game when the count reaches zero.
    ''' </summary>
    Private Sub TimerChrono_Tick(sender As System.Object, e As System.EventArgs) Handles TimerChrono.Tick
        SecondLeft = SecondLeft - 1
        Me.Text = "DesShooter - Play! - " & SecondLeft & " seconds left - Points : " & Playerscore
        ' Example: a 120 session ends on the 120th tick.
        If SecondLeft = 0 Then
            StopGame()
        End If
    End Sub
#Region "ToolBar"
#Region "Menu"
    ''' <summary>
    ''' Returns from play to the menu: timers off, menu pictures shown, game pictures hidden, bullet
    ''' holes removed, and the window restored.
    ''' </summary>
    Public Sub StopGame()
        ' Disabling TimerChrono is also what makes the mover thread stop at its next check.
        TimerChrono.Enabled = False
        TimerROF.Enabled = False
        PictureBox1.Visible = True
        PictureBox2.Visible = True
        PictureBox3.Visible = True
        PictureBox4.Visible = True
        PictureBox5.Visible = True
        PictureBox6.Visible = True
        PictureBox7.Visible = True
        PictureBox8.Visible = True
        PictureBox9.Visible = True
        PictureBox10.Visible = True
        PictureBox11.Visible = True
        PictureBoxSessionTime.Visible = True
        PictureBoxDifficulty.Visible = True
        ' Hiding the insect also stops further clicks on it until Game shows it again.
        PictureBoxInsect.Visible = False
        PictureBoxCartridge.Visible = False
        ' The session's bullet holes are removed and freed, so none shows over the menu.
        For Each hole As Control In Me.Controls.Find("BulletHole", False)
            hole.Dispose()
        Next
        ' After this, Escape and form clicks no longer fire.
        GameStarted = "NO"

        Me.Text = "DesShooter - Main menu - " & Playerscore & " points"


        ' The menu returns to its original size.
        Me.Size = Me.MinimumSize
        ' Dividing by 3 gives a Double, which is rounded to the nearest integer. Example: MaxX
        ' 1920 and MaxY 1040 place the menu at (640, 347).
        Me.Location = New Point(MaxX / 3, MaxY / 3)
        Me.Cursor = Cursors.Default
    End Sub
#End Region
#End Region
#Region "Weapons"
#Region "Reload"
    ''' <summary>
    ''' A one-shot cooldown: the first tick turns the timer off, so another shot is allowed one
    ''' interval after the last. Example: 900 ms for the Desert Eagle.
    ''' </summary>
    Private Sub TimerROF_Tick(sender As System.Object, e As System.EventArgs) Handles TimerROF.Tick
        TimerROF.Enabled = False
    End Sub
    ''' <summary>
    ''' Refills the magazine to the size Game gives each weapon, then stops itself, so a reload
    ''' lasts exactly one TimerReload interval.
    ''' </summary>
    Private Sub TimerReload_Tick(sender As System.Object, e As System.EventArgs) Handles TimerReload.Tick
        If WeaponChoosen = "DEAGLE" Then
            Ammo = 7
            My.Computer.Audio.Play(My.Resources.deagle_cock, AudioPlayMode.Background)
        End If
        If WeaponChoosen = "GLOCK18C" Then
            Ammo = 17
            My.Computer.Audio.Play(My.Resources.glock_cock, AudioPlayMode.Background)
        End If
        If WeaponChoosen = "RAGINGBULL" Then
            Ammo = 6
            My.Computer.Audio.Play(My.Resources.raging_cock, AudioPlayMode.Background)
        End If
        If WeaponChoosen = "UMP45" Then
            Ammo = 25
            My.Computer.Audio.Play(My.Resources.ump45_cock, AudioPlayMode.Background)
        End If
        If WeaponChoosen = "MP5" Then
            Ammo = 30
            My.Computer.Audio.Play(My.Resources.mp5_cock, AudioPlayMode.Background)
        End If
        If WeaponChoosen = "AK47" Then
            Ammo = 30
        End If
        If WeaponChoosen = "PSG1" Then
            Ammo = 5
        End If

        ' The crosshair replaces the wait cursor set when the magazine ran out.
        Me.Cursor = Cursors.Cross
        TimerReload.Enabled = False
    End Sub
#End Region
#End Region

#Region "Other"
#End Region
#End Region

End Class
