Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports FengariSystem.Drawing.Drawing2D

Namespace Global.FengariSystem.Drawing.Drawing2D

    ''' <summary>
    ''' How carefully a scaled image is drawn.
    ''' </summary>
    Public Enum DrawingQuality
        ''' <summary>High-quality bicubic interpolation, smoothing and pixel offset.</summary>
        HighQuality
    End Enum

End Namespace

Namespace Global.FengariSystem.Windows.Forms

    ''' <summary>
    ''' How a control's background image is laid out when the resizer scales the control.
    ''' </summary>
    Public Enum ImageLayoutStyles
        ''' <summary>No background image.</summary>
        None
        ''' <summary>The initial image, as the framework draws it.</summary>
        Framework
        ''' <summary>Scaled with the target, at the top left.</summary>
        Scale
        ''' <summary>Stretched over the whole client area.</summary>
        Stretch
        ''' <summary>Tiled at its initial size.</summary>
        Tile
        ''' <summary>Scaled with the target and tiled.</summary>
        TileAndScale
        ''' <summary>Centred at its initial size.</summary>
        Center
        ''' <summary>Scaled with the target and centred.</summary>
        CenterAndScale
        ''' <summary>Scaled by the smaller of the two scale factors, at the top left.</summary>
        MaintainAspectRatio
        ''' <summary>The largest size that fits the client area with the image's aspect ratio, centred.</summary>
        Zoom
    End Enum

    ''' <summary>
    ''' The background image of a control and how the resizer lays it out.
    ''' </summary>
    Public Class ExtendedBackgroundProperties

        Private ReadOnly _drawingQuality As DrawingQuality

        Public Sub New(ByVal drawingQuality As DrawingQuality, ByVal imageLayoutStyle As ImageLayoutStyles)
            _drawingQuality = drawingQuality
            Me.ImageLayoutStyle = imageLayoutStyle
        End Sub

        Public Property ImageLayoutStyle As ImageLayoutStyles

        Public Property InitialImage As Image

        ''' <summary>
        ''' The background for a client area of the given size, with the target scaled by sx and sy.
        ''' </summary>
        Friend Function CreateImage(ByVal area As Size, ByVal sx As Double, ByVal sy As Double) As Image
            If ImageLayoutStyle = ImageLayoutStyles.Framework Then Return InitialImage
            If ImageLayoutStyle = ImageLayoutStyles.None OrElse InitialImage Is Nothing OrElse area.Width = 0 OrElse area.Height = 0 Then Return Nothing

            Dim initial As Size = InitialImage.Size
            Dim scaled As Size = ScaleSize(initial, sx, sy)
            Dim background As New Bitmap(area.Width, area.Height)
            Using graphics As Graphics = Graphics.FromImage(background)
                If _drawingQuality = DrawingQuality.HighQuality Then
                    graphics.InterpolationMode = InterpolationMode.HighQualityBicubic
                    graphics.SmoothingMode = SmoothingMode.HighQuality
                    graphics.PixelOffsetMode = PixelOffsetMode.HighQuality
                End If

                Select Case ImageLayoutStyle
                    Case ImageLayoutStyles.Scale
                        Draw(graphics, New Rectangle(Point.Empty, scaled))
                    Case ImageLayoutStyles.Stretch
                        Draw(graphics, New Rectangle(Point.Empty, area))
                    Case ImageLayoutStyles.Tile
                        DrawTiles(graphics, area, initial)
                    Case ImageLayoutStyles.TileAndScale
                        DrawTiles(graphics, area, scaled)
                    Case ImageLayoutStyles.Center
                        DrawCentred(graphics, area, initial)
                    Case ImageLayoutStyles.CenterAndScale
                        DrawCentred(graphics, area, scaled)
                    Case ImageLayoutStyles.MaintainAspectRatio
                        Dim factor As Double = Math.Min(sx, sy)
                        Draw(graphics, New Rectangle(Point.Empty, ScaleSize(initial, factor, factor)))
                    Case ImageLayoutStyles.Zoom
                        Dim factor As Double = Math.Min(area.Width / initial.Width, area.Height / initial.Height)
                        DrawCentred(graphics, area, ScaleSize(initial, factor, factor))
                End Select
            End Using
            Return background
        End Function

        ''' <summary>
        ''' Draws the initial image into the rectangle; its edges are not blended with the empty
        ''' space around it, so that tiles join without seams.
        ''' </summary>
        Private Sub Draw(ByVal graphics As Graphics, ByVal rectangle As Rectangle)
            Using attributes As New ImageAttributes
                attributes.SetWrapMode(WrapMode.TileFlipXY)
                graphics.DrawImage(InitialImage, rectangle, 0, 0, InitialImage.Width, InitialImage.Height, GraphicsUnit.Pixel, attributes)
            End Using
        End Sub

        Private Sub DrawTiles(ByVal graphics As Graphics, ByVal area As Size, ByVal tile As Size)
            For y As Integer = 0 To area.Height - 1 Step tile.Height
                For x As Integer = 0 To area.Width - 1 Step tile.Width
                    Draw(graphics, New Rectangle(New Point(x, y), tile))
                Next
            Next
        End Sub

        Private Sub DrawCentred(ByVal graphics As Graphics, ByVal area As Size, ByVal size As Size)
            Draw(graphics, New Rectangle(New Point((area.Width - size.Width) \ 2, (area.Height - size.Height) \ 2), size))
        End Sub

        ''' <summary>
        ''' An image size scaled by sx and sy, at least one pixel each way.
        ''' </summary>
        Friend Shared Function ScaleSize(ByVal size As Size, ByVal sx As Double, ByVal sy As Double) As Size
            Return New Size(Math.Max(1, CInt(size.Width * sx)), Math.Max(1, CInt(size.Height * sy)))
        End Function

    End Class

    ''' <summary>
    ''' The foreground image of a ButtonBase, Label or PictureBox.
    ''' </summary>
    Public Class ExtendedForegroundProperties
        Public Property InitialImage As Image
    End Class

    ''' <summary>
    ''' A control's location and size at the target's designed size.
    ''' </summary>
    Public Class ExtendedLayoutProperties
        Public Property InitialLocation As Point
        Public Property InitialSize As Size
    End Class

    ''' <summary>
    ''' A control's font at the target's designed size and the reference DPI.
    ''' </summary>
    Public Class ExtendedFontProperties
        Public Property InitialFont As Font
    End Class

    ''' <summary>
    ''' How a control behaves while the resizer scales it.
    ''' </summary>
    Public Class ExtendedBehaviorProperties
        ''' <summary>True makes the control double-buffered, so that it does not flicker as it is scaled.</summary>
        Public Property AutoBuffered As Boolean
    End Class

End Namespace
