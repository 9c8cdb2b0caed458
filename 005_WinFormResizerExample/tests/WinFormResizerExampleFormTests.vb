Imports System.Drawing
Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' Each job of the demo form, through the form as the program builds it, shown at twice its
''' designed client size of 538 x 459.
''' </summary>
Public Class WinFormResizerExampleFormTests

    ''' <summary>
    ''' Showing the form first and then setting the client size to exactly twice the designed 538 x
    ''' 459 gives the resizer factors of 2 on both axes, whatever size it chose for the screen at
    ''' start-up.
    ''' </summary>
    Private Shared Function ShowForm() As WinFormResizerExampleForm
        Dim form As New WinFormResizerExampleForm
        form.Show()
        form.ClientSize = New Size(1076, 918)
        Return form
    End Function

    Private Shared Function Find(ByVal form As Form, ByVal name As String) As Control
        ' Searches every nested container by name and returns the first match, or Nothing when no
        ' control has that name, so a caller can test for a control that is gone.
        Dim found As Control() = form.Controls.Find(name, True)
        Return If(found.Length = 0, Nothing, found(0))
    End Function

    ''' <summary>Clicks the named button and returns the new control, if there is one.</summary>
    Private Shared Function Click(ByVal form As Form, ByVal name As String) As Button
        ' The new control is looked up again after the click, so a click that takes it away yields
        ' Nothing.
        DirectCast(Find(form, name), Button).PerformClick()
        Return DirectCast(Find(form, "btnNewControl"), Button)
    End Function

    Private Shared Sub AssertColour(ByVal expected As Color, ByVal image As Image, ByVal x As Integer, ByVal y As Integer)
        ' Compares ARGB values rather than Color objects, because Color equality also compares
        ' named state and a pixel read back with GetPixel is not a named colour.
        Assert.Equal(expected.ToArgb(), DirectCast(image, Bitmap).GetPixel(x, y).ToArgb())
    End Sub

    <Fact>
    Public Sub AddPlacesTheNewControlAtTheCurrentScale()
        Using form As WinFormResizerExampleForm = ShowForm()
            Dim added As Button = Click(form, "btnAddControl")

            Assert.Same(Find(form, "grpOutput"), added.Parent)
            ' At factor 2 these are twice the 6, 139, 141, 54 that the remove test gets at factor
            ' 1; a 96 x 96 image at factor 2 comes from a 48 x 48 one, and 48, 48 is its centre.
            Assert.Equal(New Rectangle(12, 278, 282, 108), added.Bounds)
            Assert.Equal(19.5F, added.Font.Size)
            Assert.Equal(New Size(96, 96), added.Image.Size)
            AssertColour(Color.FromArgb(60, 160, 90), added.Image, 48, 48)
            AssertColour(Color.FromArgb(200, 200, 200), added.BackgroundImage, 24, 24)
        End Using
    End Sub

    <Fact>
    Public Sub RemoveTakesTheNewControlAway()
        Using form As WinFormResizerExampleForm = ShowForm()
            Dim added As Button = Click(form, "btnAddControl")

            Assert.Null(Click(form, "btnRemoveControl"))
            Assert.True(added.IsDisposed)
            ' Back at the designed size both factors are 1, so the control added again gets
            ' exactly half the bounds checked at factor 2.
            form.ClientSize = New Size(538, 459)
            Assert.Equal(New Rectangle(6, 139, 141, 54), Click(form, "btnAddControl").Bounds)
        End Using
    End Sub

    <Fact>
    Public Sub ChangeSizeSpansBothColumns()
        Using form As WinFormResizerExampleForm = ShowForm()
            Click(form, "btnAddControl")

            Dim changed As Button = Click(form, "btnChangeSize")
            ' 576 x 110 at factor 2 is 288 x 55 at the designed size.
            Assert.Equal(New Rectangle(12, 278, 576, 110), changed.Bounds)
            Assert.Equal(ContentAlignment.MiddleCenter, changed.TextAlign)
        End Using
    End Sub

    <Fact>
    Public Sub MoveTakesTheNewControlDown()
        Using form As WinFormResizerExampleForm = ShowForm()
            Click(form, "btnAddControl")

            ' Only y differs from the added control's 278, so the move keeps x, width and height.
            Assert.Equal(New Rectangle(12, 448, 282, 108), Click(form, "btnMove").Bounds)
        End Using
    End Sub

    <Fact>
    Public Sub ChangeFontScalesTheNewFont()
        Using form As WinFormResizerExampleForm = ShowForm()
            Click(form, "btnAddControl")

            Dim changed As Button = Click(form, "btnChangeFont")
            Assert.Equal(19.5F, changed.Font.Size)
            Assert.Equal(FontStyle.Bold Or FontStyle.Italic, changed.Font.Style)
        End Using
    End Sub

    <Fact>
    Public Sub LayoutStyleListLaysOutTheBackground()
        Using form As WinFormResizerExampleForm = ShowForm()
            Dim added As Button = Click(form, "btnAddControl")
            Dim list As ListBox = DirectCast(Find(form, "lstLayoutStyle"), ListBox)
            Dim grey As Color = Color.FromArgb(200, 200, 200)

            list.SelectedItem = "None"
            ' None makes CreateImage return Nothing instead of a bitmap.
            Assert.Null(added.BackgroundImage)
            list.SelectedItem = "Stretch"
            Assert.Equal(added.ClientSize, added.BackgroundImage.Size)
            ' Stretch covers the whole client area, so even a pixel near the bottom-right corner
            ' is grey.
            AssertColour(grey, added.BackgroundImage, added.ClientSize.Width - 10, added.ClientSize.Height - 10)
            list.SelectedItem = "Center"
            AssertColour(grey, added.BackgroundImage, added.ClientSize.Width \ 2, added.ClientSize.Height \ 2)
            ' Center draws at the initial size into a fresh bitmap, so a corner outside the image
            ' keeps that bitmap's transparent pixels.
            Assert.Equal(0, DirectCast(added.BackgroundImage, Bitmap).GetPixel(10, 10).A)
        End Using
    End Sub

    <Fact>
    Public Sub ChangeBackgroundImageTakesTheSecondImage()
        Using form As WinFormResizerExampleForm = ShowForm()
            Click(form, "btnAddControl")
            ' PerformClick raises Click only for a button that can be selected, which needs it
            ' visible, so the second tab page is brought up first.
            DirectCast(Find(form, "tab"), TabControl).SelectedIndex = 1

            AssertColour(Color.FromArgb(150, 150, 150), Click(form, "btnChangeBackgroundImage").BackgroundImage, 24, 24)
        End Using
    End Sub

    <Fact>
    Public Sub ChangeForegroundImageScalesTheNewImage()
        Using form As WinFormResizerExampleForm = ShowForm()
            Click(form, "btnAddControl")
            DirectCast(Find(form, "tab"), TabControl).SelectedIndex = 1

            Dim changed As Button = Click(form, "btnChangeForegroundImage")
            Assert.Equal(New Size(96, 96), changed.Image.Size)
            AssertColour(Color.FromArgb(240, 200, 40), changed.Image, 48, 48)
        End Using
    End Sub

End Class
