Imports System.ComponentModel
Imports System.Reflection
Imports System.Windows.Forms
Imports FengariSystem.Drawing.Drawing2D

Namespace Global.FengariSystem.Windows.Forms

    ''' <summary>
    ''' Scales every control under Target with Target's client size: location, size, font,
    ''' foreground image and background image, each from the initial value the resizer holds
    ''' for the control. At the end of initialization Target is sized for the screen it opens on,
    ''' against the reference screen that the form was designed for.
    ''' </summary>
    Public Class WinFormResizer
        Inherits Component
        Implements ISupportInitialize

        Private Shared ReadOnly DoubleBufferedProperty As PropertyInfo = GetType(Control).GetProperty("DoubleBuffered", BindingFlags.Instance Or BindingFlags.NonPublic)

        Private ReadOnly _entries As New Dictionary(Of Control, Entry)
        Private _designedSize As Size
        Private _screenDpi As Single
        Private _sx As Double = 1
        Private _sy As Double = 1

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub

        Public Property Name As String

        Public Property Target As Control

        ''' <summary>Width in pixels of the screen the form was designed for.</summary>
        Public Property ReferenceWidth As Integer

        ''' <summary>Height in pixels of the screen the form was designed for.</summary>
        Public Property ReferenceHeight As Integer

        ''' <summary>DPI of the screen the form was designed for.</summary>
        Public Property ReferenceDpi As Integer

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        ''' <summary>
        ''' Takes every control under Target with its current values as initial ones, remembers
        ''' Target's client size as the designed one and sizes Target for its screen.
        ''' </summary>
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            For Each control As Control In Descendants(Target)
                GetEntry(control).TakeInitialValues(control)
            Next
            _designedSize = Target.ClientSize
            Using graphics As Graphics = Graphics.FromHwnd(IntPtr.Zero)
                _screenDpi = graphics.DpiX
            End Using

            Dim screen As Rectangle = System.Windows.Forms.Screen.FromControl(Target).Bounds
            Target.ClientSize = New Size(CInt(_designedSize.Width * screen.Width / ReferenceWidth), CInt(_designedSize.Height * screen.Height / ReferenceHeight))
            AddHandler Target.ClientSizeChanged, AddressOf Target_ClientSizeChanged
            ScaleControls()
        End Sub

        Public Sub SetExtendedBackground(ByVal control As Control, ByVal properties As ExtendedBackgroundProperties)
            GetEntry(control).Background = properties
        End Sub

        Public Function GetExtendedBackground(ByVal control As Control) As ExtendedBackgroundProperties
            Return GetEntry(control).Background
        End Function

        Public Function GetExtendedForeground(ByVal control As Control) As ExtendedForegroundProperties
            Return GetEntry(control).Foreground
        End Function

        Public Function GetExtendedLayout(ByVal control As Control) As ExtendedLayoutProperties
            Return GetEntry(control).Layout
        End Function

        Public Function GetExtendedFont(ByVal control As Control) As ExtendedFontProperties
            Return GetEntry(control).Font
        End Function

        Public Function GetExtendedBehavior(ByVal control As Control) As ExtendedBehaviorProperties
            Return GetEntry(control).Behavior
        End Function

        ''' <summary>
        ''' Takes in the controls added under Target since, with their current values as initial
        ''' ones, drops the controls no longer under Target and scales every control again from
        ''' its initial values.
        ''' </summary>
        Public Sub UpdateTarget()
            Dim controls As New HashSet(Of Control)(Descendants(Target))
            For Each control As Control In controls
                GetEntry(control)
            Next
            For Each control As Control In New List(Of Control)(_entries.Keys)
                If Not controls.Contains(control) Then _entries.Remove(control)
            Next
            ScaleControls()
        End Sub

        Private Function GetEntry(ByVal control As Control) As Entry
            Dim entry As Entry = Nothing
            If Not _entries.TryGetValue(control, entry) Then
                entry = New Entry(control)
                _entries.Add(control, entry)
                ' The framework may size a control itself (docking, tab pages): its background follows.
                AddHandler control.SizeChanged, AddressOf Control_SizeChanged
            End If
            Return entry
        End Function

        Private Sub Target_ClientSizeChanged(ByVal sender As Object, ByVal e As EventArgs)
            ScaleControls()
        End Sub

        Private Sub Control_SizeChanged(ByVal sender As Object, ByVal e As EventArgs)
            Dim entry As Entry = Nothing
            ' Before EndInit the initial values are not taken yet.
            If Not _designedSize.IsEmpty AndAlso _entries.TryGetValue(DirectCast(sender, Control), entry) Then
                DrawBackground(DirectCast(sender, Control), entry)
            End If
        End Sub

        Private Sub ScaleControls()
            Dim clientSize As Size = Target.ClientSize
            ' A minimized window has no client area to scale to.
            If clientSize.Width = 0 OrElse clientSize.Height = 0 Then Return
            _sx = clientSize.Width / _designedSize.Width
            _sy = clientSize.Height / _designedSize.Height
            Dim fontScale As Double = Math.Min(_sx, _sy) * ReferenceDpi / _screenDpi

            For Each control As Control In Descendants(Target)
                Dim entry As Entry = Nothing
                If Not _entries.TryGetValue(control, entry) Then Continue For

                Dim sizeBefore As Size = control.Size
                If Not TypeOf control Is TabPage Then
                    Dim location As Point = entry.Layout.InitialLocation
                    Dim size As Size = entry.Layout.InitialSize
                    control.Bounds = New Rectangle(CInt(location.X * _sx), CInt(location.Y * _sy), CInt(size.Width * _sx), CInt(size.Height * _sy))
                End If

                Dim font As Font = entry.Font.InitialFont
                control.Font = New Font(font.FontFamily, CSng(font.Size * fontScale), font.Style, font.Unit, font.GdiCharSet)

                Dim foreground As Image = entry.Foreground.InitialImage
                If foreground IsNot Nothing Then
                    CObj(control).Image = New Bitmap(foreground, ExtendedBackgroundProperties.ScaleSize(foreground.Size, _sx, _sy))
                End If

                If entry.Behavior.AutoBuffered Then DoubleBufferedProperty.SetValue(control, True, Nothing)

                ' A control whose size changed has had its background drawn by Control_SizeChanged.
                If control.Size = sizeBefore Then DrawBackground(control, entry)
            Next
        End Sub

        Private Sub DrawBackground(ByVal control As Control, ByVal entry As Entry)
            control.BackgroundImage = entry.Background.CreateImage(control.ClientSize, _sx, _sy)
        End Sub

        Private Shared Iterator Function Descendants(ByVal parent As Control) As IEnumerable(Of Control)
            For Each child As Control In parent.Controls
                Yield child
                For Each descendant As Control In Descendants(child)
                    Yield descendant
                Next
            Next
        End Function

        ''' <summary>
        ''' What the resizer holds for one control.
        ''' </summary>
        Private NotInheritable Class Entry
            Public Background As New ExtendedBackgroundProperties(DrawingQuality.HighQuality, ImageLayoutStyles.Framework)
            Public ReadOnly Foreground As New ExtendedForegroundProperties
            Public ReadOnly Layout As New ExtendedLayoutProperties
            Public ReadOnly Font As New ExtendedFontProperties
            Public ReadOnly Behavior As New ExtendedBehaviorProperties

            Public Sub New(ByVal control As Control)
                TakeInitialValues(control)
            End Sub

            Public Sub TakeInitialValues(ByVal control As Control)
                Background.InitialImage = control.BackgroundImage
                If TypeOf control Is ButtonBase OrElse TypeOf control Is Label OrElse TypeOf control Is PictureBox Then
                    Foreground.InitialImage = CObj(control).Image
                End If
                Layout.InitialLocation = control.Location
                Layout.InitialSize = control.Size
                Font.InitialFont = control.Font
            End Sub
        End Class

    End Class

End Namespace
