Partial Class frmDogSpin
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmDogSpin))
        Me.lblSpinResult = New System.Windows.Forms.Label
        Me.btnSpin = New System.Windows.Forms.Button
        Me.UsrSlotWheel1 = New DogSpin.usrSlotWheel
        Me.UsrSlotWheel2 = New DogSpin.usrSlotWheel
        Me.UsrSlotWheel3 = New DogSpin.usrSlotWheel
        Me.btnExit = New System.Windows.Forms.Button
        Me.btnPayouts = New System.Windows.Forms.Button
        Me.lblCurrentPile = New System.Windows.Forms.Label
        Me.lblCurrentPileValue = New System.Windows.Forms.Label
        Me.lblBetAmount = New System.Windows.Forms.Label
        Me.updnBetAmount = New System.Windows.Forms.NumericUpDown
        Me.lblLastWin = New System.Windows.Forms.Label
        Me.lblLastWinValue = New System.Windows.Forms.Label
        CType(Me.updnBetAmount, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblSpinResult
        '
        Me.lblSpinResult.Anchor = ((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right)
        Me.lblSpinResult.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSpinResult.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSpinResult.Name = "lblSpinResult"
        Me.lblSpinResult.Size = New System.Drawing.Size(272, 32)
        Me.lblSpinResult.TabIndex = 0
        Me.lblSpinResult.Text = "Bet && Spin to Begin"
        Me.lblSpinResult.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnSpin
        '
        Me.btnSpin.Anchor = (System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left)
        Me.btnSpin.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSpin.Location = New System.Drawing.Point(96, 240)
        Me.btnSpin.Name = "btnSpin"
        Me.btnSpin.Size = New System.Drawing.Size(80, 23)
        Me.btnSpin.TabIndex = 4
        Me.btnSpin.Text = "&Spin"
        '
        'UsrSlotWheel1
        '
        Me.UsrSlotWheel1.BorderColor = System.Drawing.Color.Navy
        Me.UsrSlotWheel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.UsrSlotWheel1.Location = New System.Drawing.Point(8, 40)
        Me.UsrSlotWheel1.Name = "UsrSlotWheel1"
        Me.UsrSlotWheel1.Size = New System.Drawing.Size(80, 112)
        Me.UsrSlotWheel1.TabIndex = 1
        Me.UsrSlotWheel1.TabStop = False
        '
        'UsrSlotWheel2
        '
        Me.UsrSlotWheel2.BorderColor = System.Drawing.Color.Navy
        Me.UsrSlotWheel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.UsrSlotWheel2.Location = New System.Drawing.Point(96, 40)
        Me.UsrSlotWheel2.Name = "UsrSlotWheel2"
        Me.UsrSlotWheel2.Size = New System.Drawing.Size(80, 112)
        Me.UsrSlotWheel2.TabIndex = 2
        Me.UsrSlotWheel2.TabStop = False
        '
        'UsrSlotWheel3
        '
        Me.UsrSlotWheel3.BorderColor = System.Drawing.Color.Navy
        Me.UsrSlotWheel3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.UsrSlotWheel3.Location = New System.Drawing.Point(184, 40)
        Me.UsrSlotWheel3.Name = "UsrSlotWheel3"
        Me.UsrSlotWheel3.Size = New System.Drawing.Size(80, 112)
        Me.UsrSlotWheel3.TabIndex = 3
        Me.UsrSlotWheel3.TabStop = False
        '
        'btnExit
        '
        Me.btnExit.Anchor = (System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right)
        Me.btnExit.Location = New System.Drawing.Point(184, 240)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(80, 23)
        Me.btnExit.TabIndex = 5
        Me.btnExit.Text = "E&xit"
        '
        'btnPayouts
        '
        Me.btnPayouts.Anchor = (System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left)
        Me.btnPayouts.Location = New System.Drawing.Point(8, 240)
        Me.btnPayouts.Name = "btnPayouts"
        Me.btnPayouts.Size = New System.Drawing.Size(80, 23)
        Me.btnPayouts.TabIndex = 6
        Me.btnPayouts.Text = "&Payouts..."
        '
        'lblCurrentPile
        '
        Me.lblCurrentPile.Location = New System.Drawing.Point(8, 160)
        Me.lblCurrentPile.Name = "lblCurrentPile"
        Me.lblCurrentPile.Size = New System.Drawing.Size(104, 20)
        Me.lblCurrentPile.TabIndex = 7
        Me.lblCurrentPile.Text = "Current Stockpile:"
        Me.lblCurrentPile.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCurrentPileValue
        '
        Me.lblCurrentPileValue.Location = New System.Drawing.Point(104, 160)
        Me.lblCurrentPileValue.Name = "lblCurrentPileValue"
        Me.lblCurrentPileValue.Size = New System.Drawing.Size(40, 20)
        Me.lblCurrentPileValue.TabIndex = 8
        Me.lblCurrentPileValue.Text = "100"
        Me.lblCurrentPileValue.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblBetAmount
        '
        Me.lblBetAmount.Location = New System.Drawing.Point(8, 208)
        Me.lblBetAmount.Name = "lblBetAmount"
        Me.lblBetAmount.Size = New System.Drawing.Size(96, 20)
        Me.lblBetAmount.TabIndex = 9
        Me.lblBetAmount.Text = "Amount to Bet:"
        Me.lblBetAmount.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'updnBetAmount
        '
        Me.updnBetAmount.Location = New System.Drawing.Point(104, 208)
        Me.updnBetAmount.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.updnBetAmount.Name = "updnBetAmount"
        Me.updnBetAmount.Size = New System.Drawing.Size(56, 20)
        Me.updnBetAmount.TabIndex = 10
        Me.updnBetAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.updnBetAmount.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'lblLastWin
        '
        Me.lblLastWin.Location = New System.Drawing.Point(8, 184)
        Me.lblLastWin.Name = "lblLastWin"
        Me.lblLastWin.Size = New System.Drawing.Size(96, 20)
        Me.lblLastWin.TabIndex = 11
        Me.lblLastWin.Text = "Last Payout:"
        Me.lblLastWin.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblLastWinValue
        '
        Me.lblLastWinValue.Location = New System.Drawing.Point(104, 184)
        Me.lblLastWinValue.Name = "lblLastWinValue"
        Me.lblLastWinValue.Size = New System.Drawing.Size(40, 20)
        Me.lblLastWinValue.TabIndex = 12
        Me.lblLastWinValue.Text = "0"
        Me.lblLastWinValue.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'frmDogSpin
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(272, 269)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblLastWinValue, Me.lblLastWin, Me.updnBetAmount, Me.lblBetAmount, Me.lblCurrentPileValue, Me.lblCurrentPile, Me.btnPayouts, Me.btnExit, Me.UsrSlotWheel3, Me.UsrSlotWheel2, Me.UsrSlotWheel1, Me.btnSpin, Me.lblSpinResult})
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmDogSpin"
        Me.Text = "Dog Spin"
        CType(Me.updnBetAmount, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents btnSpin As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents btnPayouts As System.Windows.Forms.Button
    Friend WithEvents lblBetAmount As System.Windows.Forms.Label
    Friend WithEvents lblCurrentPile As System.Windows.Forms.Label
    Friend WithEvents lblCurrentPileValue As System.Windows.Forms.Label
    Friend WithEvents UsrSlotWheel2 As DogSpin.usrSlotWheel
    Friend WithEvents UsrSlotWheel3 As DogSpin.usrSlotWheel
    Friend WithEvents UsrSlotWheel1 As DogSpin.usrSlotWheel
    Friend WithEvents lblLastWin As System.Windows.Forms.Label
    Friend WithEvents updnBetAmount As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblLastWinValue As System.Windows.Forms.Label
    Friend WithEvents lblSpinResult As System.Windows.Forms.Label
End Class
