Imports PelviRel

''' <summary>
''' The glass code on the DWM, GDI and UxTheme stand-ins. Each test leaves composition off, as the
''' dwmapi stand-in starts when DWM_COMPOSITION is unset.
''' </summary>
Public Class AeroTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance of this class for each test, so every test gets its own menu
    ''' form, shown, with any save file deleted first.
    ''' </summary>
    Private ReadOnly form As AeroForm = OpenMenu()

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Switching composition off before disposing means a test that turned it on never leaves
        ' it on for the next test.
        form.AeroEnabled = False
        form.Dispose()
    End Sub

    <Fact>
    Public Sub CompositionIsSwitchedThroughAeroEnabled()
        Assert.False(form.AeroEnabled)
        form.AeroEnabled = True
        Assert.True(form.AeroEnabled)
        form.AeroEnabled = False
        Assert.False(form.AeroEnabled)
    End Sub

    <Fact>
    Public Sub ResetAeroGlassTurnsTheWholeFormToGlassOnlyWithCompositionOn()
        Dim background As New Bitmap(8, 8)
        form.BackgroundImage = background
        ' With composition still off, the reset changes nothing: the background image and the
        ' white back colour stay as they were.
        form.ResetAeroGlass()
        Assert.Same(background, form.BackgroundImage)
        Assert.Equal(Color.White, form.BackColor)

        form.AeroEnabled = True
        ' NativeStderr collects what native code writes to stderr during the reset, which is where
        ' the sent margins appear.
        Dim sent = NativeStderr(AddressOf form.ResetAeroGlass)
        Assert.Null(form.BackgroundImage)
        Assert.Equal(Color.Black.ToArgb(), form.BackColor.ToArgb())
        ' A margin of -1 on every side extends the glass over the whole client area.
        Assert.Contains("left=-1 right=-1 top=-1 bottom=-1", sent)
    End Sub

    <Fact>
    Public Sub ExceptFromAeroStopsTheGlassThreePixelsInsideTheControl()
        Dim control As New Label With {.Location = New Point(20, 30), .Size = New Size(100, 50)}
        form.Controls.Add(control)
        form.AeroEnabled = True

        Dim sent = NativeStderr(Sub() form.ExceptFromAero(control))

        Dim client = form.ClientSize
        ' Each margin ends 3 pixels inside the label. Left is 20 + 3 = 23 and top is 30 + 3 = 33.
        ' Right is the client width minus the label's right edge, 20 + 100 = 120, plus 3. Bottom
        ' is the client height minus 30 + 50 = 80, plus 3.
        Assert.Contains($"left=23 right={client.Width - 120 + 3} top=33 bottom={client.Height - 80 + 3}", sent)
        Assert.Equal(Color.Black.ToArgb(), form.BackColor.ToArgb())
    End Sub

    <Fact>
    Public Sub WithCompositionOnLabelsArePaintedOnTheGlassAndTheFormKeepsPainting()
        form.AeroEnabled = True
        form.Refresh()
        ' With glass on, the weapon name label is hidden rather than drawn as a control.
        Assert.False(form.LabelWeaponName.Visible)
        form.Refresh()
        ' Forcing a collection and its finalizers, then pumping messages, checks that the form
        ' survives repeated glass painting and is still shown.
        GC.Collect()
        GC.WaitForPendingFinalizers()
        Pump(100)
        Assert.True(form.Visible)
    End Sub

    <Fact>
    Public Sub AeroGlassEnabledIsKeptInTheUsersDwmRegistryValue()
        form.AeroGlassEnabled = True
        Assert.True(form.AeroGlassEnabled)
        ' With glass enabled, ColorizationOpaqueBlend under the current user's DWM key reads 0.
        Assert.Equal(0, Microsoft.Win32.Registry.GetValue("HKEY_CURRENT_USER\Software\Microsoft\Windows\DWM", "ColorizationOpaqueBlend", Nothing))
        form.AeroGlassEnabled = False
        Assert.False(form.AeroGlassEnabled)
    End Sub
End Class
