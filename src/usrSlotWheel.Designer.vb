Partial Class usrSlotWheel
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents imgListPinched As System.Windows.Forms.ImageList
    Friend WithEvents lblPreviousImage As System.Windows.Forms.Label
    Friend WithEvents imgList As System.Windows.Forms.ImageList
    Friend WithEvents lblNextImage As System.Windows.Forms.Label
    Friend WithEvents tmrRotationSpeed As System.Windows.Forms.Timer
    Friend WithEvents lblImage As System.Windows.Forms.Label

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(usrSlotWheel))
        Me.imgList = New System.Windows.Forms.ImageList(Me.components)
        Me.lblImage = New System.Windows.Forms.Label
        Me.tmrRotationSpeed = New System.Windows.Forms.Timer(Me.components)
        Me.lblNextImage = New System.Windows.Forms.Label
        Me.lblPreviousImage = New System.Windows.Forms.Label
        Me.imgListPinched = New System.Windows.Forms.ImageList(Me.components)
        Me.SuspendLayout()
        '
        'imgList
        '
        Me.imgList.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.imgList.ImageSize = New System.Drawing.Size(64, 64)
        Me.imgList.ImageStream = CType(resources.GetObject("imgList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgList.TransparentColor = System.Drawing.Color.Transparent
        '
        'lblImage
        '
        Me.lblImage.ImageList = Me.imgList
        Me.lblImage.Location = New System.Drawing.Point(8, 24)
        Me.lblImage.Name = "lblImage"
        Me.lblImage.Size = New System.Drawing.Size(64, 64)
        Me.lblImage.TabIndex = 1
        '
        'tmrRotationSpeed
        '
        Me.tmrRotationSpeed.Interval = 1
        '
        'lblNextImage
        '
        Me.lblNextImage.ImageList = Me.imgListPinched
        Me.lblNextImage.Location = New System.Drawing.Point(8, 89)
        Me.lblNextImage.Name = "lblNextImage"
        Me.lblNextImage.Size = New System.Drawing.Size(64, 22)
        Me.lblNextImage.TabIndex = 2
        '
        'lblPreviousImage
        '
        Me.lblPreviousImage.ImageList = Me.imgListPinched
        Me.lblPreviousImage.Location = New System.Drawing.Point(8, 1)
        Me.lblPreviousImage.Name = "lblPreviousImage"
        Me.lblPreviousImage.Size = New System.Drawing.Size(64, 22)
        Me.lblPreviousImage.TabIndex = 3
        '
        'imgListPinched
        '
        Me.imgListPinched.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.imgListPinched.ImageSize = New System.Drawing.Size(64, 22)
        Me.imgListPinched.ImageStream = CType(resources.GetObject("imgListPinched.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgListPinched.TransparentColor = System.Drawing.Color.Transparent
        '
        'usrSlotWheel
        '
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblPreviousImage, Me.lblNextImage, Me.lblImage})
        Me.Name = "usrSlotWheel"
        Me.Size = New System.Drawing.Size(80, 112)
        Me.ResumeLayout(False)

    End Sub

End Class
