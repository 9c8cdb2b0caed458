Imports System.ComponentModel
Imports System.Drawing
Imports System.Reflection
Imports System.Windows.Forms
Imports FengariSystem.Drawing.Drawing2D
Imports FengariSystem.Windows.Forms
Imports Xunit

' Windows Forms under Mono wants one thread at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class WinFormResizerTests

    ''' <summary>
    ''' A 200 x 100 form holding a panel that holds a button, and a resizer made as the designer
    ''' makes it, with the reference screen given as a fraction of this screen.
    ''' </summary>
    Private Shared Function CreateForm(ByVal screenFraction As Double, ByVal referenceDpi As Integer, ByRef resizer As WinFormResizer, ByRef button As Button) As Form
        ' The client size set here, before EndInit, becomes the designed size 200 x 100 that every
        ' scale factor below is measured against.
        Dim form As New Form With {.ClientSize = New Size(200, 100)}
        Dim panel As New Panel With {.Bounds = New Rectangle(10, 20, 100, 60)}
        button = New Button With {.Bounds = New Rectangle(5, 6, 40, 20), .Font = New Font(FontFamily.GenericSansSerif, 8)}
        panel.Controls.Add(button)
        form.Controls.Add(panel)
        resizer = New WinFormResizer(New Container)
        ' EndInit reads Target and the reference values to take initial values and size Target, so
        ' they are all set between BeginInit and EndInit.
        CType(resizer, ISupportInitialize).BeginInit()
        Dim screen As Rectangle = System.Windows.Forms.Screen.PrimaryScreen.Bounds
        ' With a fraction of 1, EndInit computes 200 * W / W and leaves the client size at 200 x
        ' 100; with 0.5 it doubles it.
        resizer.ReferenceWidth = CInt(screen.Width * screenFraction)
        resizer.ReferenceHeight = CInt(screen.Height * screenFraction)
        resizer.ReferenceDpi = referenceDpi
        resizer.Target = form
        CType(resizer, ISupportInitialize).EndInit()
        Return form
    End Function

    <Fact>
    Public Sub ResizingTargetScalesNestedControlsAndFonts()
        Dim resizer As WinFormResizer = Nothing, button As Button = Nothing
        Using form As Form = CreateForm(1, 192, resizer, button)
            ' Factors become 3 and 2: the panel's 10, 20, 100, 60 goes to 30, 40, 300, 120 and the
            ' button's 5, 6, 40, 20, relative to the panel, to 15, 12, 120, 40.
            form.ClientSize = New Size(600, 200)

            Assert.Equal(New Rectangle(30, 40, 300, 120), button.Parent.Bounds)
            Assert.Equal(New Rectangle(15, 12, 120, 40), button.Bounds)
            ' The smaller factor, 2, times ReferenceDpi / the screen's 96 DPI.
            Assert.Equal(32.0F, button.Font.Size)
        End Using
    End Sub

    <Fact>
    Public Sub StartUpSizesTargetForTheScreen()
        Dim resizer As WinFormResizer = Nothing, button As Button = Nothing
        Using form As Form = CreateForm(0.5, 96, resizer, button)
            ' A reference screen half this screen's size makes EndInit double 200 x 100, so both
            ' factors are 2 and the 8-point font becomes 16 at 96 DPI.
            Assert.Equal(New Size(400, 200), form.ClientSize)
            Assert.Equal(New Rectangle(10, 12, 80, 40), button.Bounds)
            Assert.Equal(16.0F, button.Font.Size)
        End Using
    End Sub

    <Fact>
    Public Sub UpdateTargetTakesInNewControlsAndChangedInitialValues()
        Dim resizer As WinFormResizer = Nothing, button As Button = Nothing
        Using form As Form = CreateForm(1, 96, resizer, button)
            form.ClientSize = New Size(400, 200)
            ' The label arrives with the form already at factor 2, but UpdateTarget takes its
            ' current values as initial, so 1, 2, 30, 10 doubles to 2, 4, 60, 20 and 9 points to
            ' 18.
            Dim added As New Label With {.Bounds = New Rectangle(1, 2, 30, 10), .Font = New Font(FontFamily.GenericSansSerif, 9)}
            button.Parent.Controls.Add(added)
            ' Initial values changed through the returned objects apply at the next scaling, which
            ' UpdateTarget runs: 7, 8, 50, 25 and 5 points double to 14, 16, 100, 50 and 10.
            resizer.GetExtendedLayout(button).InitialLocation = New Point(7, 8)
            resizer.GetExtendedLayout(button).InitialSize = New Size(50, 25)
            resizer.GetExtendedFont(button).InitialFont = New Font(FontFamily.GenericMonospace, 5)
            resizer.UpdateTarget()

            Assert.Equal(New Rectangle(2, 4, 60, 20), added.Bounds)
            Assert.Equal(18.0F, added.Font.Size)
            Assert.Equal(New Rectangle(14, 16, 100, 50), button.Bounds)
            Assert.Equal(FontFamily.GenericMonospace.Name, button.Font.FontFamily.Name)
            Assert.Equal(10.0F, button.Font.Size)
        End Using
    End Sub

    <Fact>
    Public Sub UpdateTargetDropsRemovedControls()
        Dim resizer As WinFormResizer = Nothing, button As Button = Nothing
        Using form As Form = CreateForm(1, 96, resizer, button)
            button.Parent.Controls.Remove(button)
            button.Dispose()
            ' With the button out of the tree and its entry dropped, the resize no longer reaches
            ' it, so it keeps its designed bounds.
            resizer.UpdateTarget()
            form.ClientSize = New Size(400, 200)

            Assert.Equal(New Rectangle(5, 6, 40, 20), button.Bounds)
        End Using
    End Sub

    <Fact>
    Public Sub AutoBufferedMakesTheControlDoubleBuffered()
        Dim resizer As WinFormResizer = Nothing, button As Button = Nothing
        Using form As Form = CreateForm(1, 96, resizer, button)
            ' DoubleBuffered is protected on Control, so it is read by reflection, the same way
            ' the resizer sets it.
            Dim doubleBuffered As PropertyInfo = GetType(Control).GetProperty("DoubleBuffered", BindingFlags.Instance Or BindingFlags.NonPublic)
            Assert.False(CBool(doubleBuffered.GetValue(button.Parent, Nothing)))
            resizer.GetExtendedBehavior(button.Parent).AutoBuffered = True
            resizer.UpdateTarget()

            Assert.True(CBool(doubleBuffered.GetValue(button.Parent, Nothing)))
        End Using
    End Sub

    ''' <summary>
    ''' A 10 x 10 image, red on its left half and blue on its right, as the panel's background,
    ''' with the form scaled by 3 and 2: the panel's client area is 300 x 120.
    ''' Each style is checked at a few pixels, Nothing standing for a transparent one.
    ''' </summary>
    <Fact>
    Public Sub BackgroundStylesLayOutTheInitialImage()
        Dim resizer As WinFormResizer = Nothing, button As Button = Nothing
        Using form As Form = CreateForm(1, 96, resizer, button)
            Dim panel As Control = button.Parent
            Dim image As New Bitmap(10, 10)
            Using graphics As Graphics = Graphics.FromImage(image)
                graphics.FillRectangle(Brushes.Red, 0, 0, 5, 10)
                graphics.FillRectangle(Brushes.Blue, 5, 0, 5, 10)
            End Using
            ' Starting from None means the resize at 600 x 200 leaves the panel with no
            ' background, checked below, before each style is tried.
            resizer.SetExtendedBackground(panel, New ExtendedBackgroundProperties(DrawingQuality.HighQuality, ImageLayoutStyles.None))
            resizer.GetExtendedBackground(panel).InitialImage = image
            form.ClientSize = New Size(600, 200)

            Dim red As Color = Color.Red, blue As Color = Color.Blue, none As Color = Color.Empty
            Dim cases As New Dictionary(Of ImageLayoutStyles, Tuple(Of Point(), Color()))
            ' Scale draws 30 x 20 at the top left, red where x is below 15; Stretch is red left of
            ' 150.
            cases(ImageLayoutStyles.Scale) = Tuple.Create({New Point(7, 10), New Point(22, 10), New Point(40, 10), New Point(7, 25)}, {red, blue, none, none})
            cases(ImageLayoutStyles.Stretch) = Tuple.Create({New Point(75, 60), New Point(225, 60)}, {red, blue})
            ' Tile uses 10 x 10 tiles, so x mod 10 below 5 is red: 7 and 297 fall on blue, 12 on
            ' red.
            cases(ImageLayoutStyles.Tile) = Tuple.Create({New Point(7, 5), New Point(12, 115), New Point(297, 55)}, {blue, red, blue})
            ' TileAndScale uses 30 x 20 tiles, so 52 lands 22 into a tile, on blue, and 67 lands 7
            ' in, on red.
            cases(ImageLayoutStyles.TileAndScale) = Tuple.Create({New Point(7, 10), New Point(52, 110), New Point(67, 50)}, {red, blue, red})
            ' Center puts the 10 x 10 image at 145, 55, leaving 140 outside; CenterAndScale puts
            ' 30 x 20 at 135, 50, red up to 149.
            cases(ImageLayoutStyles.Center) = Tuple.Create({New Point(147, 60), New Point(152, 60), New Point(140, 60)}, {red, blue, none})
            cases(ImageLayoutStyles.CenterAndScale) = Tuple.Create({New Point(140, 60), New Point(158, 60), New Point(130, 60)}, {red, blue, none})
            ' MaintainAspectRatio scales by the smaller factor 2 to 20 x 20; Zoom takes the
            ' smaller of 300 / 10 and 120 / 10, 12, giving 120 x 120 centred at 90, 0, red from 90
            ' to 149.
            cases(ImageLayoutStyles.MaintainAspectRatio) = Tuple.Create({New Point(5, 15), New Point(12, 10), New Point(25, 10)}, {red, blue, none})
            cases(ImageLayoutStyles.Zoom) = Tuple.Create({New Point(120, 60), New Point(180, 60), New Point(80, 60)}, {red, blue, none})

            Assert.Null(panel.BackgroundImage)
            For Each style As ImageLayoutStyles In cases.Keys
                resizer.GetExtendedBackground(panel).ImageLayoutStyle = style
                resizer.UpdateTarget()
                Dim background As Bitmap = DirectCast(panel.BackgroundImage, Bitmap)
                Assert.Equal(panel.ClientSize, background.Size)
                For i As Integer = 0 To cases(style).Item1.Length - 1
                    Dim pixel As Color = background.GetPixel(cases(style).Item1(i).X, cases(style).Item1(i).Y)
                    Dim expected As Color = cases(style).Item2(i)
                    ' Transparency is checked by alpha, since pixels left untouched in the new
                    ' bitmap are transparent, and colours by ARGB, since Color.Red is named and
                    ' the pixel read back is not.
                    Assert.True(If(expected.IsEmpty, pixel.A = 0, pixel.ToArgb() = expected.ToArgb()), $"{style} at {cases(style).Item1(i)}: {pixel}")
                Next
            Next
            resizer.GetExtendedBackground(panel).ImageLayoutStyle = ImageLayoutStyles.Framework
            resizer.UpdateTarget()
            ' Framework returns the initial image object itself rather than drawing a new bitmap.
            Assert.Same(image, panel.BackgroundImage)
        End Using
    End Sub

End Class
