''' <summary>
''' A picture-based button control that swaps its BackgroundImage among a normal, mouse-over,
''' mouse-down and disabled image as the mouse moves and presses. Mouse events from both the control
''' and the label covering it go to the same handlers, which re-raise them as the ClickUser and
''' Mouse*User events unless UserControlEnabled is False. In SelectButtton mode the host sets
''' UserIsButtonPressed to keep the mouse-down image showing, and the hover, leave and release
''' handlers leave it in place. In StretchObject mode SizeObjectToPicture resizes the control to the
''' normal picture, and the Resize handler then stretches the label to match.
''' </summary>
<System.ComponentModel.DefaultEvent("ClickUser")> _
Public Class PictureButton

#Region "Enums"

    ' picture stretch and control pressing modes
    Public Enum PictureStretchMode
        ''' <summary>
        ''' None draws the picture unscaled, StretchImage scales it to the control, and
        ''' StretchObject resizes the control to the normal picture's size.
        ''' </summary>
        None
        StretchImage
        StretchObject
    End Enum

    ''' <summary>
    ''' NormalButton goes back to the normal image when the mouse is released or leaves;
    ''' SelectButtton keeps the mouse-down image while UserIsButtonPressed is True.
    ''' </summary>
    Public Enum ButtonPressType
        NormalButton
        SelectButtton
    End Enum

#End Region

#Region "Local variables"
    'user control events with delegates
    Public Event ClickUser(ByVal sender As Object, ByVal e As EventArgs)
    ''' <summary>
    ''' These are raised only while UserControlEnabled is True, with this control as sender even
    ''' when the label received the event.
    ''' </summary>
    Public Event MouseMoveUser(ByVal sender As Object, ByVal e As MouseEventArgs)
    Public Event MouseDownUser(ByVal sender As Object, ByVal e As MouseEventArgs)
    Public Event MouseUpUser(ByVal sender As Object, ByVal e As MouseEventArgs)

    ''' <summary>
    ''' One image per visual state; the handlers and setters below copy one of them into
    ''' BackgroundImage.
    ''' </summary>
    Dim LocalPictureNormal As Image
    Dim LocalPictureMouseOver As Image
    Dim LocalPictureMouseDown As Image
    Dim LocalTopPicture As Image
    Dim LocalDisabledPicture As Image
    Dim LocalPictureSizeMode As PictureStretchMode
    Dim LocalButtonPressType As ButtonPressType = ButtonPressType.NormalButton
    ''' <summary>
    ''' No click changes this; the host sets it through UserIsButtonPressed, and it only affects
    ''' images in SelectButtton mode.
    ''' </summary>
    Dim LocalIsButtonPressed As Boolean
    ''' <summary>
    ''' When False, every mouse handler returns at once, so no user events fire and the disabled
    ''' picture stays shown.
    ''' </summary>
    Dim LocalControlEnabled As Boolean = True


#End Region

#Region "Private Methods"


    Private Sub PictureButton_Load(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles MyBase.Load

        ' The label sits at the origin and the Resize handler sizes it to the whole control, so it
        ' covers the surface and its mouse events stand in for the control's.
        Label1.Left = 0
        Label1.Top = 0


        If LocalButtonPressType = ButtonPressType.SelectButtton Then
            If LocalIsButtonPressed Then  'if pressed already stay pressed
                BackgroundImage = LocalPictureMouseDown
            Else
                BackgroundImage = LocalPictureNormal
            End If
        Else
            BackgroundImage = LocalPictureNormal
        End If

        SizeObjectToPicture()


    End Sub

    'handle the press of the mouse button down
    Private Sub PictureButton_MouseDown(ByVal sender As Object, _
                                   ByVal e As System.Windows.Forms.MouseEventArgs) _
                                   Handles Me.MouseDown, Label1.MouseDown
        If LocalControlEnabled = False Then Exit Sub

        ' The mouse-down image is shown in both press modes; MouseUp decides whether it stays.
        BackgroundImage = LocalPictureMouseDown
        RaiseEvent MouseDownUser(Me, e)
    End Sub

    'handle mouse release
    Private Sub PictureButton_MouseUp(ByVal sender As Object, _
                                 ByVal e As System.Windows.Forms.MouseEventArgs) _
                                 Handles Me.MouseUp, Label1.MouseUp
        If LocalControlEnabled = False Then Exit Sub

        RaiseEvent MouseUpUser(Me, e)

        ' The normal image comes back unless the button is in SelectButtton mode and marked
        ' pressed. For example, in SelectButtton mode with UserIsButtonPressed True the mouse-down
        ' image remains after release.
        If LocalButtonPressType = ButtonPressType.NormalButton Or Not LocalIsButtonPressed Then
            BackgroundImage = LocalPictureNormal
        End If
    End Sub

    'handle the mouse rollover enter
    Private Sub PictureButton_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles Me.MouseEnter, Label1.MouseEnter
        If LocalControlEnabled = False Then Exit Sub

        ' A pressed select button keeps its mouse-down image instead of showing the hover image.
        If LocalButtonPressType = ButtonPressType.NormalButton Or Not LocalIsButtonPressed Then
            BackgroundImage = LocalPictureMouseOver
        End If
    End Sub

    'handle the mouse rollover leave
    Private Sub PictureButton_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles Me.MouseLeave, Label1.MouseLeave

        If LocalControlEnabled = False Then Exit Sub

        If LocalButtonPressType = ButtonPressType.NormalButton Or Not LocalIsButtonPressed Then
            BackgroundImage = LocalPictureNormal
        End If

    End Sub

    'handle the click
    Private Sub PictureButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles Me.Click, Label1.Click

        If LocalControlEnabled = False Then Exit Sub
        RaiseEvent ClickUser(Me, e)
    End Sub

    'handle mouse move
    Private Sub PictureButton_MouseMove(ByVal sender As Object, _
                                   ByVal e As System.Windows.Forms.MouseEventArgs) _
                                   Handles Me.MouseMove, Label1.MouseMove

        If LocalControlEnabled = False Then Exit Sub
        RaiseEvent MouseMoveUser(Me, e)
    End Sub


    Private Sub PictureButton_Resize(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles Me.Resize
        'align the label with the size of the user control
        Label1.Width = Me.Width
        ' Keeps the label covering the control after any size change, including the one made by
        ' SizeObjectToPicture.
        Label1.Height = Me.Height

    End Sub
#End Region

#Region "Properties"

    Public Property UserButtonText() As String
        Get
            Return Label1.Text
        End Get
        Set(ByVal value As String)
            Label1.Text = value
            ' With VB string comparison, Nothing also equals "", so a null text hides the label
            ' too.
            If value = "" Then
                Label1.Visible = False
            Else
                Label1.Visible = True
            End If
        End Set
    End Property


    Public Property UserPictureNormal() As Image
        Get
            Return LocalPictureNormal
        End Get
        Set(ByVal value As Image)
            LocalPictureNormal = value
            ' The new picture is shown at once, whatever the enabled or pressed state, and the
            ' control is resized if in StretchObject mode.
            BackgroundImage = LocalPictureNormal
            SizeObjectToPicture()
        End Set
    End Property

    Public Property UserPictureMouseOver() As Image
        Get
            Return LocalPictureMouseOver
        End Get
        Set(ByVal value As Image)
            LocalPictureMouseOver = value
        End Set
    End Property


    Public Property UserPictureMouseDown() As Image
        Get
            Return LocalPictureMouseDown
        End Get
        Set(ByVal value As Image)
            LocalPictureMouseDown = value
        End Set
    End Property

    Public Property UserDisabledPicture() As Image
        Get
            Return LocalDisabledPicture
        End Get
        Set(ByVal value As Image)
            LocalDisabledPicture = value
        End Set
    End Property


    Public Property UserTopPicture() As Image
        Get
            Return LocalTopPicture
        End Get
        Set(ByVal value As Image)
            LocalTopPicture = value
            ' The top picture is drawn by the label, on top of the background image.
            Label1.Image = LocalTopPicture
        End Set
    End Property

    'enable or disable user control button
    Public Property UserControlEnabled() As Boolean
        Get
            Return LocalControlEnabled
        End Get
        Set(ByVal value As Boolean)
            ' This flag is separate from the control's own Enabled property; switching it swaps
            ' between the normal and disabled pictures.
            LocalControlEnabled = value
            If LocalControlEnabled = True Then
                BackgroundImage = LocalPictureNormal
            Else
                BackgroundImage = LocalDisabledPicture
            End If
        End Set
    End Property

    Public Property UserPictureSizeMode() As PictureStretchMode
        Get
            Return LocalPictureSizeMode
        End Get
        Set(ByVal value As PictureStretchMode)
            LocalPictureSizeMode = value

            ' StretchObject draws the image unscaled like None, but also resizes the control so
            ' the image fits exactly.
            Select Case value
                Case PictureStretchMode.None
                    BackgroundImageLayout = ImageLayout.None
                Case PictureStretchMode.StretchImage
                    BackgroundImageLayout = ImageLayout.Stretch
                Case PictureStretchMode.StretchObject
                    BackgroundImageLayout = ImageLayout.None
                    SizeObjectToPicture()
            End Select
        End Set
    End Property

    Public Property UserButtonPressType() As ButtonPressType
        Get
            Return LocalButtonPressType
        End Get
        Set(ByVal value As ButtonPressType)
            ' The current image is not redrawn here; the new mode takes effect on the next mouse
            ' event or UserIsButtonPressed assignment.
            LocalButtonPressType = value

        End Set
    End Property

    Public Property UserIsButtonPressed() As Boolean
        Get
            Return LocalIsButtonPressed
        End Get
        Set(ByVal value As Boolean)

            LocalIsButtonPressed = value
            ' In NormalButton mode the flag is stored but the normal image is shown either way.
            If LocalButtonPressType = ButtonPressType.SelectButtton Then
                If LocalIsButtonPressed Then
                    BackgroundImage = LocalPictureMouseDown
                Else
                    BackgroundImage = LocalPictureNormal
                End If
            Else
                BackgroundImage = LocalPictureNormal
            End If
        End Set
    End Property


#End Region

    Private Sub SizeObjectToPicture()
        ' Applies only in StretchObject mode with a normal picture set. For example, a 64 by 32
        ' picture makes the control 64 by 32, which raises Resize and resizes the label.
        If LocalPictureSizeMode = PictureStretchMode.StretchObject AndAlso LocalPictureNormal IsNot Nothing Then
            Me.Width = LocalPictureNormal.Width
            Me.Height = LocalPictureNormal.Height
        End If
    End Sub

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub PictureButton_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.MouseHover

    End Sub
End Class
