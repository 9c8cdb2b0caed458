' A demo form that creates one button at run time inside the grpOutput group box, registers it
' with the WinFormResizer1 component, and lets the user remove it or change its size, position,
' font, images and background layout style. The _btnNewControl field is the only state the
' handlers share. Every handler except the add handler needs it to be set and shows a message box
' otherwise. Each change is made on the button itself, then copied into the matching extended
' setting from WinFormResizer1 (layout, font, background or foreground), and then UpdateTarget is
' called.
Imports System.Windows.Forms
Imports FengariSystem.Drawing.Drawing2D
Imports FengariSystem.Windows.Forms

Public Class WinFormResizerExampleForm

    ''' <summary>
    ''' Holds the run-time button; it is Nothing before the first add and after a remove, and every
    ''' handler branches on that.
    ''' </summary>
    Private _btnNewControl As System.Windows.Forms.Button

#Region "Entry Point"
    <STAThread()> _
    Public Shared Sub Main()
        ' Runs the message loop with this form as the main form; Main returns when the form
        ' closes.
        Application.Run(New WinFormResizerExampleForm)
    End Sub
#End Region

#Region "Constructor"
    Public Sub New()
        ' Visual styles are enabled before InitializeComponent so the designer-created controls
        ' are built with them.
        Application.EnableVisualStyles()
        Application.DoEvents()

        Me.InitializeComponent()
    End Sub
#End Region

    Private Sub btnAddControl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddControl.Click

        ' Only one run-time button can exist at a time; a second click only shows a message.
        If _btnNewControl Is Nothing Then

            _btnNewControl = New System.Windows.Forms.Button

            ' Needs iml to hold at least one image; the change-background handler further needs a
            ' second image at index 1.
            _btnNewControl.BackgroundImage = Me.iml.Images(0)

            _btnNewControl.Font = New Font("Tahoma", 9.75!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))

            _btnNewControl.ImageAlign = ContentAlignment.MiddleLeft

            ' The embedded resource must exist under exactly this name, or
            ' GetManifestResourceStream returns Nothing and no image can be loaded.
            _btnNewControl.Image = Image.FromStream(Me.GetType.Assembly.GetManifestResourceStream("WinFormResizerExample.FolderUsers2.png"))

            _btnNewControl.ImageList = Nothing

            ' These coordinates are relative to grpOutput, which receives the button below.
            _btnNewControl.Location = New System.Drawing.Point(6, 139)
            _btnNewControl.Name = "btnNewControl"
            _btnNewControl.Size = New System.Drawing.Size(141, 54)
            _btnNewControl.TabIndex = 1
            _btnNewControl.Text = "New Control"
            _btnNewControl.TextAlign = ContentAlignment.MiddleRight
            _btnNewControl.BackColor = SystemColors.Control

            ' The button is placed in its container before WinFormResizer1 is asked for its
            ' extended behavior and UpdateTarget runs.
            grpOutput.Controls.Add(_btnNewControl)

            WinFormResizer1.GetExtendedBehavior(_btnNewControl).AutoBuffered = True

            WinFormResizer1.UpdateTarget()
        Else
            MessageBox.Show(Me, "The New Control has been added.", "Info", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
        End If

    End Sub

    Private Sub btnRemoveControl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemoveControl.Click

        ' When there is no button to remove, this shows the message in the Else branch instead.
        If Not _btnNewControl Is Nothing Then
            grpOutput.Controls.Remove(_btnNewControl)

            ' Dispose releases the button's window handle and images. The field is then reset so a
            ' later add creates a fresh button, and the other handlers treat the button as absent.
            _btnNewControl.Dispose()

            _btnNewControl = Nothing
        Else
            MessageBox.Show(Me, "The New Control has been removed.", "Info", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
        End If

    End Sub

    Private Sub btnChangeSize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChangeSize.Click

        If Not _btnNewControl Is Nothing Then
            ' The size is fixed at 288 by 55, so repeat clicks leave the button unchanged. The
            ' same value is then stored as InitialSize, keeping the extended layout in step with
            ' the button.
            _btnNewControl.Size = New Size(288, 55)

            _btnNewControl.TextAlign = ContentAlignment.MiddleCenter

            WinFormResizer1.GetExtendedLayout(_btnNewControl).InitialSize = _btnNewControl.Size

            WinFormResizer1.UpdateTarget()
        Else
            MessageBox.Show(Me, "The New Control has not been added.", "Info", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
        End If

    End Sub

    Private Sub btnMove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMove.Click

        If Not _btnNewControl Is Nothing Then
            ' The new location is stored as InitialLocation on the next line, in the same way the
            ' size handler stores InitialSize.
            _btnNewControl.Location = New Point(6, 224)

            WinFormResizer1.GetExtendedLayout(_btnNewControl).InitialLocation = _btnNewControl.Location

            WinFormResizer1.UpdateTarget()
        Else
            MessageBox.Show(Me, "The New Control has not been added.", "Info", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
        End If

    End Sub

    Private Sub btnChangeFont_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChangeFont.Click

        If Not _btnNewControl Is Nothing Then
            ' The Verdana bold italic font object is also assigned as InitialFont, so the button
            ' and its extended font setting share one instance.
            _btnNewControl.Font = New Font("Verdana", 9.75!, FontStyle.Bold Or FontStyle.Italic, GraphicsUnit.Point, CType(0, Byte))

            WinFormResizer1.GetExtendedFont(_btnNewControl).InitialFont = _btnNewControl.Font

            WinFormResizer1.UpdateTarget()
        Else
            MessageBox.Show(Me, "The New Control has not been added.", "Info", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
        End If

    End Sub

    Private Sub lstLayoutStyle_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstLayoutStyle.SelectedIndexChanged

        If Not _btnNewControl Is Nothing Then
            ' Matches the list's displayed text exactly. Text matching no case leaves the style
            ' unchanged, but UpdateTarget still runs after the Select.
            Select Case lstLayoutStyle.Text
                Case "None"
                    WinFormResizer1.GetExtendedBackground(_btnNewControl).ImageLayoutStyle = FengariSystem.Windows.Forms.ImageLayoutStyles.None

                Case "Framework"
                    WinFormResizer1.GetExtendedBackground(_btnNewControl).ImageLayoutStyle = FengariSystem.Windows.Forms.ImageLayoutStyles.Framework

                Case "Scale"
                    WinFormResizer1.GetExtendedBackground(_btnNewControl).ImageLayoutStyle = FengariSystem.Windows.Forms.ImageLayoutStyles.Scale

                Case "Stretch"
                    WinFormResizer1.GetExtendedBackground(_btnNewControl).ImageLayoutStyle = FengariSystem.Windows.Forms.ImageLayoutStyles.Stretch

                Case "Tile"
                    WinFormResizer1.GetExtendedBackground(_btnNewControl).ImageLayoutStyle = FengariSystem.Windows.Forms.ImageLayoutStyles.Tile

                Case "TileAndScale"
                    WinFormResizer1.GetExtendedBackground(_btnNewControl).ImageLayoutStyle = FengariSystem.Windows.Forms.ImageLayoutStyles.TileAndScale

                Case "Center"
                    WinFormResizer1.GetExtendedBackground(_btnNewControl).ImageLayoutStyle = FengariSystem.Windows.Forms.ImageLayoutStyles.Center

                Case "CenterAndScale"
                    WinFormResizer1.GetExtendedBackground(_btnNewControl).ImageLayoutStyle = FengariSystem.Windows.Forms.ImageLayoutStyles.CenterAndScale

                Case "MaintainAspectRatio"
                    WinFormResizer1.GetExtendedBackground(_btnNewControl).ImageLayoutStyle = FengariSystem.Windows.Forms.ImageLayoutStyles.MaintainAspectRatio

                Case "Zoom"
                    WinFormResizer1.GetExtendedBackground(_btnNewControl).ImageLayoutStyle = FengariSystem.Windows.Forms.ImageLayoutStyles.Zoom

            End Select

            WinFormResizer1.UpdateTarget()
        Else
            MessageBox.Show(Me, "The New Control has not been added.", "Info", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
        End If

    End Sub

    Private Sub btnChangeBackgroundImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChangeBackgroundImage.Click

        If Not _btnNewControl Is Nothing Then
            ' Index 1 is read twice: once for the button and once for the extended background's
            ' InitialImage.
            _btnNewControl.BackgroundImage = Me.iml.Images(1)

            WinFormResizer1.GetExtendedBackground(_btnNewControl).InitialImage = Me.iml.Images(1)

            WinFormResizer1.UpdateTarget()
        Else
            MessageBox.Show(Me, "The New Control has not been added.", "Info", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
        End If

    End Sub

    Private Sub btnChangeForegroundImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChangeForegroundImage.Click

        If Not _btnNewControl Is Nothing Then
            _btnNewControl.Image = Image.FromStream(Me.GetType.Assembly.GetManifestResourceStream("WinFormResizerExample.FolderYellowWeb.png"))

            ' The resource is read again, so the button's Image and the extended foreground's
            ' InitialImage are two separate Image objects built from the same stream contents.
            WinFormResizer1.GetExtendedForeground(_btnNewControl).InitialImage = Image.FromStream(Me.GetType.Assembly.GetManifestResourceStream("WinFormResizerExample.FolderYellowWeb.png"))

            WinFormResizer1.UpdateTarget()
        Else
            MessageBox.Show(Me, "The New Control has not been added.", "Info", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
        End If

    End Sub

End Class
