''' <summary>
''' Runs a three-wheel slot game in which the player's pile is kept only as the text of
''' lblCurrentPileValue. A spin click disables the controls, starts the three wheels with increasing
''' step counts and deducts the bet at once. The third wheel's stop event then re-enables spinning
''' and calls CheckWheels, which scores the symbols through WinAmount, credits the payout and
''' decides whether the game ends. The mbSpinning flag tells the label's TextChanged handler to
''' leave the bet's Maximum alone during a spin, and ResetBetAmount keeps the bet within the pile
''' afterwards.
''' </summary>
Public Class frmDogSpin

    ''' <summary>
    ''' Upper pile limit, checked only after a winning spin, so the game ends here only when a
    ''' payout pushes the pile past it.
    ''' </summary>
    Const MAX_PILE_AMOUNT As Integer = 20000

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub


    ' *******************************************************
    '
    '                    Event Handlers
    '
    ' *******************************************************

    Private Sub btnSpin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSpin.Click
        ' Both controls stay disabled until the third wheel stops, so the bet cannot change
        ' between deduction and payout and a second spin cannot start over the first.
        btnSpin.Enabled = False
        updnBetAmount.Enabled = False
        lblSpinResult.Text = ""

        ' Navy clears any red highlight that WinAmount left on the wheels after the previous spin.
        Me.UsrSlotWheel1.BorderColor = Color.Navy
        Me.UsrSlotWheel2.BorderColor = Color.Navy
        Me.UsrSlotWheel3.BorderColor = Color.Navy

        Randomize()
        Me.UsrSlotWheel1.BorderStyle = BorderStyle.FixedSingle
        ' Rnd returns at least 0 and under 1, so once CShort rounds, the counts fall in 25 to 50,
        ' 250 to 275 and 500 to 525. Wheel 3 always gets the largest count, and its stop event is
        ' the one that settles the spin.
        Me.UsrSlotWheel1.SpinWheel(CShort(Rnd() * 25 + 25))
        Me.UsrSlotWheel2.BorderStyle = BorderStyle.FixedSingle
        Me.UsrSlotWheel2.SpinWheel(CShort(Rnd() * 25 + 250))
        Me.UsrSlotWheel3.BorderStyle = BorderStyle.FixedSingle
        Me.UsrSlotWheel3.SpinWheel(CShort(Rnd() * 25 + 500))
        ' The stake leaves the pile as soon as the wheels start; CheckWheels later adds only the
        ' payout and does not return the stake.
        DeductBet()
    End Sub

    Private Sub DeductBet()
        Dim nPile As Integer

        ' Set before the label changes so that lblCurrentPileValue_TextChanged does not lower the
        ' bet's Maximum mid-spin. Example: pile 100 and bet 30 give label text 70, with Maximum
        ' untouched.
        mbSpinning = True
        nPile = Me.GetStockPileValue()
        nPile = nPile - CInt(Me.updnBetAmount.Value)
        Me.lblCurrentPileValue.Text = nPile
    End Sub

    ''' <summary>
    ''' Fixed3D marks a wheel as stopped, undoing the FixedSingle style set when it started
    ''' spinning.
    ''' </summary>
    Private Sub UsrSlotWheel1_WheelStopped(ByVal ImageIndex As Object) Handles UsrSlotWheel1.WheelStopped
        Me.UsrSlotWheel1.BorderStyle = BorderStyle.Fixed3D
    End Sub

    Private Sub UsrSlotWheel2_WheelStopped(ByVal ImageIndex As Object) Handles UsrSlotWheel2.WheelStopped
        Me.UsrSlotWheel2.BorderStyle = BorderStyle.Fixed3D
    End Sub

    Private Sub UsrSlotWheel3_WheelStopped(ByVal ImageIndex As Object) Handles UsrSlotWheel3.WheelStopped
        Me.UsrSlotWheel3.BorderStyle = BorderStyle.Fixed3D
        btnSpin.Enabled = True

        ' CheckWheels returns True when the pile is gone or above MAX_PILE_AMOUNT; the form closes
        ' only after its message box is dismissed.
        If Me.CheckWheels() Then
            Me.Close()
        End If
    End Sub

    ' *******************************************************
    '
    '                    Support Methods
    '
    ' *******************************************************

    Private Function CheckWheels() As Boolean
        Dim bMustExit As Boolean = False
        Dim dWinnings As Decimal
        Dim sWinnings As Object
        Dim nPile As Integer

        ' Cleared before the label is rewritten so that TextChanged resets the bet Maximum to the
        ' new pile.
        mbSpinning = False
        updnBetAmount.Enabled = True
        dWinnings = WinAmount()
        ' The payout is the multiplier times the bet, truncated by Int. Example: a bet of 10 with
        ' a single bone (0.25) gives 2. Three same-colour dogs (100) give 1000, so a pile of 90
        ' after deduction becomes 1090.
        sWinnings = Int(dWinnings * updnBetAmount.Value)
        nPile = GetStockPileValue() + sWinnings
        If (dWinnings > 0) Then
            ' A positive multiplier can still truncate to 0 (a bet of 3 times 0.25 gives 0), so a
            ' winning spin that leaves a pile of 0 is bumped to 1 rather than ending the game.
            If (nPile = 0) Then
                nPile = 1
            End If
            lblCurrentPileValue.Text = (nPile.ToString)
            ' A 0 payout leaves the text unchanged, so TextChanged does not fire to shrink the bet.
            ResetBetAmount()
            lblSpinResult.ForeColor = Color.Red
            lblSpinResult.Text = "* * * W I N N E R * * *"
            If (nPile > MAX_PILE_AMOUNT) Then
                MessageBox.Show("You broke the bank!  Congratulations!" & vbCrLf & "Press [OK] to exit", "WINNER", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                bMustExit = True
            End If
        Else
            ' With no payout, the pile was already final after DeductBet, so the label is left as
            ' it is and only the end-of-game check runs.
            If (nPile <= 0) Then
                MessageBox.Show("You're broke!  Thanks for playing." & vbCrLf & "Press [OK] to exit", "THANKS", MessageBoxButtons.OK, MessageBoxIcon.Information)
                bMustExit = True
            Else
                ResetBetAmount()
            End If
        End If
        ' Shows the truncated payout, which is 0 on a losing spin.
        lblLastWinValue.Text = CStr(sWinnings)
        Return bMustExit
    End Function

    ''' <summary>
    ''' Returns the payout multiplier for the stopped wheels and paints the paying wheels red.
    ''' Triples of Dog, House, Tree and TelephonePole are checked first. After that, any Hydrant
    ''' outranks any Bowl, which outranks any Bone, so Hydrant, Bone, Bone pays 3 rather than 2. No
    ''' match returns 0.
    ''' </summary>
    Private Function WinAmount() As Decimal
        Dim dWinnings As Decimal
        Dim c1Cat As usrSlotWheel.ImageCategoryConstants
        Dim c2Cat As usrSlotWheel.ImageCategoryConstants
        Dim c3Cat As usrSlotWheel.ImageCategoryConstants
        Dim c1Color As System.Drawing.Color
        Dim c2Color As System.Drawing.Color
        Dim c3Color As System.Drawing.Color

        dWinnings = 0
        c1Cat = Me.UsrSlotWheel1.ImageCategory
        c1Color = Me.UsrSlotWheel1.ImageColor
        c2Cat = Me.UsrSlotWheel2.ImageCategory
        c2Color = Me.UsrSlotWheel2.ImageColor
        c3Cat = Me.UsrSlotWheel3.ImageCategory
        c3Color = Me.UsrSlotWheel3.ImageColor
        If (c1Cat = usrSlotWheel.ImageCategoryConstants.Dog And c2Cat = usrSlotWheel.ImageCategoryConstants.Dog And c3Cat = usrSlotWheel.ImageCategoryConstants.Dog) Then
            Me.HighlightAllBoxes()
            ' Colour matters only for Dog and House triples; for dogs, matching colours pay 100
            ' instead of 20.
            If (c1Color.Equals(c2Color) And c1Color.Equals(c3Color)) Then
                dWinnings = 100D
            Else
                dWinnings = 20D
            End If
        ElseIf (c1Cat = usrSlotWheel.ImageCategoryConstants.House And c2Cat = usrSlotWheel.ImageCategoryConstants.House And c3Cat = usrSlotWheel.ImageCategoryConstants.House) Then
            Me.HighlightAllBoxes()
            If (c1Color.Equals(c2Color) And c1Color.Equals(c3Color)) Then
                dWinnings = 25D
            Else
                dWinnings = 10D
            End If
        ElseIf (c1Cat = usrSlotWheel.ImageCategoryConstants.Tree And c2Cat = usrSlotWheel.ImageCategoryConstants.Tree And c3Cat = usrSlotWheel.ImageCategoryConstants.Tree) Then
            Me.HighlightAllBoxes()
            dWinnings = 5D
        ElseIf (c1Cat = usrSlotWheel.ImageCategoryConstants.TelephonePole And c2Cat = usrSlotWheel.ImageCategoryConstants.TelephonePole And c3Cat = usrSlotWheel.ImageCategoryConstants.TelephonePole) Then
            Me.HighlightAllBoxes()
            dWinnings = 5D
        ElseIf (c1Cat = usrSlotWheel.ImageCategoryConstants.Hydrant Or c2Cat = usrSlotWheel.ImageCategoryConstants.Hydrant Or c3Cat = usrSlotWheel.ImageCategoryConstants.Hydrant) Then
            If (c1Cat = usrSlotWheel.ImageCategoryConstants.Hydrant And c2Cat = usrSlotWheel.ImageCategoryConstants.Hydrant And c3Cat = usrSlotWheel.ImageCategoryConstants.Hydrant) Then
                Me.HighlightAllBoxes()
                dWinnings = 25D
            Else
                ' With one or two hydrants, only the first hydrant wheel is highlighted, and two
                ' hydrants still pay 3.
                If (c1Cat = usrSlotWheel.ImageCategoryConstants.Hydrant) Then
                    Me.UsrSlotWheel1.BorderColor = Color.Red
                ElseIf (c2Cat = usrSlotWheel.ImageCategoryConstants.Hydrant) Then
                    Me.UsrSlotWheel2.BorderColor = Color.Red
                ElseIf (c3Cat = usrSlotWheel.ImageCategoryConstants.Hydrant) Then
                    Me.UsrSlotWheel3.BorderColor = Color.Red
                End If
                dWinnings = 3D
            End If
        ElseIf (c1Cat = usrSlotWheel.ImageCategoryConstants.Bowl Or c2Cat = usrSlotWheel.ImageCategoryConstants.Bowl Or c3Cat = usrSlotWheel.ImageCategoryConstants.Bowl) Then
            If (c1Cat = usrSlotWheel.ImageCategoryConstants.Bowl And c2Cat = usrSlotWheel.ImageCategoryConstants.Bowl And c3Cat = usrSlotWheel.ImageCategoryConstants.Bowl) Then
                Me.HighlightAllBoxes()
                dWinnings = 20D
            Else
                If (c1Cat = usrSlotWheel.ImageCategoryConstants.Bowl) Then
                    Me.UsrSlotWheel1.BorderColor = Color.Red
                ElseIf (c2Cat = usrSlotWheel.ImageCategoryConstants.Bowl) Then
                    Me.UsrSlotWheel2.BorderColor = Color.Red
                ElseIf (c3Cat = usrSlotWheel.ImageCategoryConstants.Bowl) Then
                    Me.UsrSlotWheel3.BorderColor = Color.Red
                End If
                dWinnings = 2D
            End If
        ElseIf (c1Cat = usrSlotWheel.ImageCategoryConstants.Bone Or c2Cat = usrSlotWheel.ImageCategoryConstants.Bone Or c3Cat = usrSlotWheel.ImageCategoryConstants.Bone) Then
            If (c1Cat = usrSlotWheel.ImageCategoryConstants.Bone And c2Cat = usrSlotWheel.ImageCategoryConstants.Bone And c3Cat = usrSlotWheel.ImageCategoryConstants.Bone) Then
                Me.HighlightAllBoxes()
                dWinnings = 5D
            Else
                ' Unlike hydrants and bowls, every bone wheel is highlighted.
                If (c1Cat = usrSlotWheel.ImageCategoryConstants.Bone) Then
                    Me.UsrSlotWheel1.BorderColor = Color.Red
                End If
                If (c2Cat = usrSlotWheel.ImageCategoryConstants.Bone) Then
                    Me.UsrSlotWheel2.BorderColor = Color.Red
                End If
                If (c3Cat = usrSlotWheel.ImageCategoryConstants.Bone) Then
                    Me.UsrSlotWheel3.BorderColor = Color.Red
                End If

                ' Exactly two bones pay 2; a single bone pays 0.25, which truncates to 0 on bets
                ' under 4.
                If ((c1Cat = usrSlotWheel.ImageCategoryConstants.Bone And c2Cat = usrSlotWheel.ImageCategoryConstants.Bone) Or (c1Cat = usrSlotWheel.ImageCategoryConstants.Bone And c3Cat = usrSlotWheel.ImageCategoryConstants.Bone) Or (c2Cat = usrSlotWheel.ImageCategoryConstants.Bone And c3Cat = usrSlotWheel.ImageCategoryConstants.Bone)) Then
                    dWinnings = 2D
                Else
                    dWinnings = 0.25D
                End If
            End If
        End If
        Return dWinnings
    End Function

    ''' <summary>
    ''' True between DeductBet and CheckWheels; read only by lblCurrentPileValue_TextChanged.
    ''' </summary>
    Private mbSpinning As Boolean = False

    Private Sub HighlightAllBoxes()
        Me.UsrSlotWheel1.BorderColor = Color.Red
        Me.UsrSlotWheel2.BorderColor = Color.Red
        Me.UsrSlotWheel3.BorderColor = Color.Red
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()

    End Sub

    Private WithEvents m_frmPayouts As frmPayouts
    ''' <summary>
    ''' Keeps at most one payouts window; a second click only shows the existing one.
    ''' </summary>
    Private Sub btnPayouts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPayouts.Click
        If (m_frmPayouts Is Nothing) Then
            m_frmPayouts = New frmPayouts()
        End If
        m_frmPayouts.Show()
    End Sub

    Private Sub m_frmPayouts_Closed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_frmPayouts.Closed
        ' Clearing the field makes the next click build a new form, since a closed modeless form
        ' is disposed and cannot be shown again.
        m_frmPayouts = Nothing
    End Sub

    Private Sub lblCurrentPileValue_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblCurrentPileValue.TextChanged
        If (Not mbSpinning) Then
            ' Raising Maximum here is the only way the bet limit grows after a win; if the new
            ' Maximum is below the current Value, NumericUpDown clamps Value down to it.
            Me.updnBetAmount.Maximum = Me.GetStockPileValue()
        End If
    End Sub

    ''' <summary>
    ''' Re-clamps a bet typed in by the user against the current pile.
    ''' </summary>
    Private Sub updnBetAmount_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles updnBetAmount.Validated
        ResetBetAmount()
    End Sub

    ''' <summary>
    ''' Only lowers Maximum and Value toward the pile; raising Maximum is left to
    ''' lblCurrentPileValue_TextChanged. Example: a pile of 50 with Maximum 80 and Value 60 ends
    ''' with both at 50.
    ''' </summary>
    Private Sub ResetBetAmount()
        Dim nPileAmount As Integer = Me.GetStockPileValue()
        If (updnBetAmount.Maximum > nPileAmount) Then
            updnBetAmount.Maximum = nPileAmount
        End If
        If (updnBetAmount.Value > nPileAmount) Then
            updnBetAmount.Value = updnBetAmount.Maximum
        End If

    End Sub

    Private Function GetStockPileValue() As Integer
        ' The label text is the only store of the pile, so every read parses it; text that is not
        ' an integer makes Convert.ToInt32 throw.
        Return System.Convert.ToInt32(Me.lblCurrentPileValue.Text)
    End Function

End Class
