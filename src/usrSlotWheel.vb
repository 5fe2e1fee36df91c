''' <summary>
''' A slot-machine reel control that shows a previous, centre and next image from a shared image
''' list, starting at a random position when loaded. SpinWheel enables a timer, and each tick
''' advances all three images by one step. After the requested number of ticks, every further tick
''' stretches the timer interval by a factor of 1.2. Once the interval passes 750 ms, the timer
''' stops and WheelStopped reports the centre image index. The name, category and colour properties
''' are then read from that index, while the border settings only affect painting.
''' </summary>
Public Class usrSlotWheel
    Public Enum BorderStyleConstants
        None = 0
        Solid = 1
    End Enum
    Public Enum ImageCategoryConstants
        Dog = 0
        House = 1
        Bone = 2
        Bowl = 3
        Tree = 4
        TelephonePole = 5
        Hydrant = 6
    End Enum

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Event WheelStopped(ByVal ImageIndex As Object)


    ''' <summary>
    ''' The dividers use 64-alpha black, so they shade rather than hide the images. FixedSingle
    ''' draws to Width - 1 and Height - 1 so the right and bottom edges stay inside the client area.
    ''' Fixed3D draws top and left in the border colour and bottom and right in white.
    ''' </summary>
    Private Sub usrSlotWheel_Paint(ByVal sender As Object, ByVal pea As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Dim penDivider As New Pen(Color.FromArgb(64, 0, 0, 0))
        With lblPreviousImage
            pea.Graphics.DrawLine(penDivider, _
                .Left, .Top + .Height, .Left + .Width, .Top + .Height)
        End With
        With lblNextImage
            pea.Graphics.DrawLine(penDivider, _
                .Left, .Top - 1, .Left + .Width, .Top - 1)
        End With
        penDivider.Dispose()
        Select Case m_iBorderStyle
            Case System.Windows.Forms.BorderStyle.FixedSingle
                Dim penBorder As New Pen(m_clrBorderColor)
                pea.Graphics.DrawRectangle(penBorder, 0, 0, Width - 1, Height - 1)
                penBorder.Dispose()
            Case System.Windows.Forms.BorderStyle.None
                ' do nothing
            Case System.Windows.Forms.BorderStyle.Fixed3D
                Dim penBlack As New Pen(m_clrBorderColor)
                Dim penWhite As New Pen(Color.White)
                With pea.Graphics
                    .DrawLine(penBlack, Width - 1, 0, 0, 0)
                    .DrawLine(penBlack, 0, 0, 0, Height - 2)
                    .DrawLine(penWhite, 0, Height - 1, Width - 1, Height - 1)
                    .DrawLine(penWhite, Width - 1, Height - 1, Width - 1, 1)
                End With
                penBlack.Dispose()
                penWhite.Dispose()
        End Select

    End Sub

    ''' <summary>
    ''' The border coordinates come from Width and Height, so the control must repaint after every
    ''' size change.
    ''' </summary>
    Private Sub usrSlotWheel_Resize(ByVal sender As Object, ByVal ea As System.EventArgs) Handles MyBase.Resize
        Refresh()
    End Sub

    ''' <summary>
    ''' Current timer interval in milliseconds. From 1 it takes 37 multiplications by 1.2 to pass
    ''' 750 (1.2^36 is about 709, 1.2^37 is about 850), so the slowdown phase lasts 37 rolls before
    ''' the stopping tick.
    ''' </summary>
    Dim m_dblRotationSpeed As Double = 1 ' start at rotation speed of 1 ms
    ''' <summary>
    ''' Counts down once per tick. Slowdown starts when it reaches zero or below, and it may keep
    ''' going negative.
    ''' </summary>
    Dim m_iWheelSlowdownDelay As Short = 0


    Private Sub tmrRotationSpeed_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrRotationSpeed.Tick
        m_iWheelSlowdownDelay -= 1
        ' Resetting to 1 before the interval is reassigned below means the next SpinWheel starts
        ' at full speed.
        If m_dblRotationSpeed > 750 Then
            tmrRotationSpeed.Enabled = False
            m_dblRotationSpeed = 1
            RaiseEvent WheelStopped(lblImage.ImageIndex)
        Else
            RollImage()
            If m_iWheelSlowdownDelay <= 0 Then
                m_dblRotationSpeed *= 1.2
            End If
        End If
        tmrRotationSpeed.Interval = CInt(m_dblRotationSpeed)
    End Sub

    ''' <summary>
    ''' The old centre becomes the previous image, and the next two indexes follow, wrapping by Mod.
    ''' With 40 images and centre 39, the new indexes are 39, 0 and 1.
    ''' </summary>
    Private Sub RollImage()
        Dim iImageCount As Short = lblImage.ImageList.Images.Count
        Dim iPreviousImageIndex As Short = lblImage.ImageIndex Mod iImageCount
        Dim iImageIndex As Short = (lblImage.ImageIndex + 1) Mod iImageCount
        Dim iNextImageIndex As Short = (lblImage.ImageIndex + 2) Mod iImageCount
        lblPreviousImage.ImageIndex = iPreviousImageIndex
        lblImage.ImageIndex = iImageIndex
        lblNextImage.ImageIndex = iNextImageIndex
    End Sub

    Dim m_iBorderStyle As System.Windows.Forms.BorderStyle
    Public Property BorderStyle() As System.Windows.Forms.BorderStyle
        Get
            Return m_iBorderStyle
        End Get
        Set(ByVal Value As System.Windows.Forms.BorderStyle)
            m_iBorderStyle = Value
            Refresh()
        End Set
    End Property

    Dim m_clrBorderColor As Color = Color.Black
    Public Property BorderColor() As Color
        Get
            Return m_clrBorderColor
        End Get
        Set(ByVal Value As Color)
            m_clrBorderColor = Value
            Refresh()
        End Set
    End Property

    ''' <summary>
    ''' The mapping assumes the image list is ordered so that indexes 0 to 39 fall into these
    ''' groups. Any other index matches no case and returns the enum default, Dog.
    ''' </summary>
    Public ReadOnly Property ImageCategory() As ImageCategoryConstants
        Get
            Select Case lblImage.ImageIndex
                Case 0, 13, 26 : Return ImageCategoryConstants.Dog
                Case 3, 9, 16, 22, 29, 35 : Return ImageCategoryConstants.House
                Case 2, 5, 8, 15, 23, 25, 28, 34, 36, 38 : Return ImageCategoryConstants.Bone
                Case 6, 19, 32 : Return ImageCategoryConstants.Bowl
                Case 1, 7, 11, 17, 21, 27, 31, 37 : Return ImageCategoryConstants.Tree
                Case 4, 12, 14, 18, 24, 30, 33, 39 : Return ImageCategoryConstants.TelephonePole
                Case 10, 20 : Return ImageCategoryConstants.Hydrant
            End Select
        End Get
    End Property

    ''' <summary>
    ''' An index outside the listed cases returns Nothing.
    ''' </summary>
    Public ReadOnly Property ImageName() As String
        Get
            Select Case lblImage.ImageIndex
                Case 0, 13, 26 : Return "Dog"
                Case 3, 9, 16, 22, 29, 35 : Return "House"
                Case 2, 5, 8, 15, 23, 25, 28, 34, 36, 38 : Return "Bone"
                Case 6, 19, 32 : Return "Bowl"
                Case 1, 7, 11, 17, 21, 27, 31, 37 : Return "Tree"
                Case 4, 12, 14, 18, 24, 30, 33, 39 : Return "TelephonePole"
                Case 10, 20 : Return "Hydrant"
            End Select
        End Get
    End Property

    ''' <summary>
    ''' An index outside the listed cases returns an empty Color.
    ''' </summary>
    Public ReadOnly Property ImageColor() As Color
        Get
            Select Case lblImage.ImageIndex
                Case 0 : Return Color.Black
                Case 13 : Return Color.White
                Case 26 : Return Color.Tan
                Case 3, 22 : Return Color.Red
                Case 9, 29 : Return Color.Blue
                Case 16, 35 : Return Color.Green
                Case 2, 5, 8, 15, 23, 25, 28, 34, 36, 38 : Return Color.White
                Case 6, 19, 32 : Return Color.Red
                Case 1, 7, 11, 17, 21, 27, 31, 37 : Return Color.Green
                Case 4, 12, 14, 18, 24, 30, 33, 39 : Return Color.Brown
                Case 10 : Return Color.Black
                Case 20 : Return Color.Yellow
            End Select
        End Get
    End Property

    ''' <summary>
    ''' Calling this during a spin resets the delay but keeps the current, possibly slowed,
    ''' interval.
    ''' </summary>
    Public Sub SpinWheel(ByVal SlowdownDelayInTicks As Short)
        m_iWheelSlowdownDelay = SlowdownDelayInTicks
        Me.tmrRotationSpeed.Enabled = True
    End Sub
    ''' <summary>
    ''' With a delay of 0, the first tick decrements it to -1, so slowdown begins immediately.
    ''' </summary>
    Public Sub SpinWheel()
        SpinWheel(0)
    End Sub

    Private Sub usrSlotWheel_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        InitializeImages()
    End Sub

    ''' <summary>
    ''' Adding iImageCount - 1 before Mod keeps the previous index non-negative. For example,
    ''' iRandom 0 with 40 images gives 39.
    ''' </summary>
    Private Sub InitializeImages()
        Dim iImageCount As Integer = lblImage.ImageList.Images.Count
        Randomize()
        Dim iRandom As Integer = Int(Rnd() * iImageCount)
        lblPreviousImage.ImageIndex = (iRandom + iImageCount - 1) Mod iImageCount
        lblImage.ImageIndex = iRandom
        lblNextImage.ImageIndex = (iRandom + 1) Mod iImageCount
    End Sub
End Class
