Partial Class frmPayouts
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
        Me.lblCombinations = New System.Windows.Forms.Label
        Me.lblMultiples = New System.Windows.Forms.Label
        Me.lblRounding = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'lblCombinations
        '
        Me.lblCombinations.Location = New System.Drawing.Point(8, 8)
        Me.lblCombinations.Name = "lblCombinations"
        Me.lblCombinations.Size = New System.Drawing.Size(160, 200)
        Me.lblCombinations.TabIndex = 0
        Me.lblCombinations.Text = "Combination" & vbCrLf & "Three dogs of one colour" & vbCrLf & "Three dogs" & vbCrLf & _
            "Three houses of one colour" & vbCrLf & "Three houses" & vbCrLf & "Three hydrants" & vbCrLf & _
            "Three bowls" & vbCrLf & "Three trees" & vbCrLf & "Three telephone poles" & vbCrLf & _
            "Three bones" & vbCrLf & "Any hydrant" & vbCrLf & "Any bowl" & vbCrLf & "Two bones" & vbCrLf & "One bone"
        '
        'lblMultiples
        '
        Me.lblMultiples.Location = New System.Drawing.Point(168, 8)
        Me.lblMultiples.Name = "lblMultiples"
        Me.lblMultiples.Size = New System.Drawing.Size(96, 200)
        Me.lblMultiples.TabIndex = 1
        Me.lblMultiples.Text = "Pays x Bet" & vbCrLf & "100" & vbCrLf & "20" & vbCrLf & "25" & vbCrLf & "10" & vbCrLf & "25" & vbCrLf & _
            "20" & vbCrLf & "5" & vbCrLf & "5" & vbCrLf & "5" & vbCrLf & "3" & vbCrLf & "2" & vbCrLf & "2" & vbCrLf & "1/4"
        Me.lblMultiples.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblRounding
        '
        Me.lblRounding.Location = New System.Drawing.Point(8, 216)
        Me.lblRounding.Name = "lblRounding"
        Me.lblRounding.Size = New System.Drawing.Size(256, 20)
        Me.lblRounding.TabIndex = 2
        Me.lblRounding.Text = "Payouts are rounded down."
        '
        'frmPayouts
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(272, 240)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblRounding, Me.lblMultiples, Me.lblCombinations})
        Me.Name = "frmPayouts"
        Me.Text = "Payouts"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents lblCombinations As System.Windows.Forms.Label
    Friend WithEvents lblMultiples As System.Windows.Forms.Label
    Friend WithEvents lblRounding As System.Windows.Forms.Label
End Class
