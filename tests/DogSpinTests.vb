''' <summary>
''' Drives frmDogSpin through its named controls and reaches its private handlers by reflection
''' through Invoke. The tests cover the starting state, one animated spin, the scoring of fixed
''' wheel stops, bet clamping, the game-ending dialogs and the payouts window. PlayRound skips the
''' animation: it sets the pile and bet, calls DeductBet, puts the chosen image indices on each
''' wheel's lblImage and then calls wheel 3's stop handler. MessageAfterRound runs such a round
''' under a timer that closes whatever extra form appears. Each test builds its own form.
''' </summary>
Public Class DogSpinTests

    Private Shared Function Pile(ByVal frm As frmDogSpin) As Integer
        Return CInt(frm.Controls("lblCurrentPileValue").Text)
    End Function

    Private Shared Function Bet(ByVal frm As frmDogSpin) As NumericUpDown
        Return frm.Controls("updnBetAmount")
    End Function

    ''' <summary>
    ''' Wheels are looked up by the names UsrSlotWheel1 to UsrSlotWheel3, so n must be 1, 2 or 3 or
    ''' the lookup gives Nothing.
    ''' </summary>
    Private Shared Function Wheel(ByVal frm As frmDogSpin, ByVal n As Integer) As usrSlotWheel
        Return frm.Controls("UsrSlotWheel" & n)
    End Function

    ' Sets the pile and bet, takes the bet as a spin does, stops the wheels on the given pictures
    ' and lets wheel 3's stop handler score them.
    Private Shared Sub PlayRound(ByVal frm As frmDogSpin, ByVal nPile As Integer, ByVal nBet As Integer, ByVal ParamArray indices() As Integer)
        frm.Controls("lblCurrentPileValue").Text = nPile
        Bet(frm).Value = nBet
        ' The bet is taken before scoring, as in a real spin, so a round from a pile of 100 with a
        ' bet of 5 expects 95 plus the payout.
        Invoke(frm, "DeductBet")
        For n As Integer = 1 To 3
            ' The indices array must hold at least three values, and only the centre label of each
            ' wheel is set.
            CType(Wheel(frm, n).Controls("lblImage"), Label).ImageIndex = indices(n - 1)
        Next
        ' The handler is given only wheel 3's index, so wheels 1 and 2 are placed on their labels
        ' first.
        Invoke(frm, "UsrSlotWheel3_WheelStopped", indices(2))
    End Sub

    <Fact>
    Public Sub StartsWithItsResourcesPileAndBet()
        Using frm As New frmDogSpin()
            frm.Show()
            Assert.NotNull(frm.Icon)
            For n As Integer = 1 To 3
                ' The current and next labels of each wheel carry a list of 40 images, which
                ' bounds the indices used in the other tests.
                Assert.Equal(40, CType(Wheel(frm, n).Controls("lblImage"), Label).ImageList.Images.Count)
                Assert.Equal(40, CType(Wheel(frm, n).Controls("lblNextImage"), Label).ImageList.Images.Count)
            Next
            Assert.Equal(100, Pile(frm))
            Assert.Equal(5D, Bet(frm).Value)
            Assert.Equal("0", frm.Controls("lblLastWinValue").Text)
        End Using
    End Sub

    <Fact>
    Public Sub SpinTakesTheBetAndPaysWhenWheelThreeStops()
        Using frm As New frmDogSpin()
            frm.Show()
            Dim btnSpin As Button = frm.Controls("btnSpin")
            ' The click takes the bet at once, so the pile reads 95 and the spin button and bet
            ' box stay disabled while the wheels turn.
            btnSpin.PerformClick()
            Assert.Equal(95, Pile(frm))
            Assert.False(btnSpin.Enabled)
            Assert.False(Bet(frm).Enabled)
            ' The spin counts as over when the button is enabled again, and any outcome passes as
            ' long as the pile equals 95 plus the shown win.
            PumpUntil(Function() btnSpin.Enabled)
            Assert.Equal(95 + CInt(frm.Controls("lblLastWinValue").Text), Pile(frm))
            Assert.True(Bet(frm).Enabled)
        End Using
    End Sub

    ''' <summary>
    ''' Each row gives three wheel indices, the multiple of the 5 bet and the wheels that should be
    ''' bordered in red. For example, 0.25 pays Int(1.25) = 1 and leaves a pile of 96, while the
    ''' last row pays nothing and marks nothing.
    ''' </summary>
    <Theory>
    <InlineData(0, 0, 0, 100, "123")>
    <InlineData(0, 13, 26, 20, "123")>
    <InlineData(3, 22, 3, 25, "123")>
    <InlineData(3, 9, 22, 10, "123")>
    <InlineData(1, 7, 11, 5, "123")>
    <InlineData(4, 12, 14, 5, "123")>
    <InlineData(10, 20, 10, 25, "123")>
    <InlineData(10, 1, 20, 3, "1")>
    <InlineData(2, 5, 10, 3, "3")>
    <InlineData(6, 19, 32, 20, "123")>
    <InlineData(4, 19, 6, 2, "2")>
    <InlineData(2, 5, 8, 5, "123")>
    <InlineData(2, 1, 5, 2, "13")>
    <InlineData(1, 2, 4, 0.25, "2")>
    <InlineData(1, 4, 1, 0, "")>
    Public Sub PaysByTheRules(ByVal i1 As Integer, ByVal i2 As Integer, ByVal i3 As Integer, ByVal multiple As Double, ByVal redWheels As String)
        Using frm As New frmDogSpin()
            PlayRound(frm, 100, 5, i1, i2, i3)
            ' Int rounds the product down, so 3 x 5 gives 15 and 0.25 x 5 gives 1.
            Dim nPayout As Integer = Int(multiple * 5)
            Assert.Equal(nPayout.ToString(), frm.Controls("lblLastWinValue").Text)
            Assert.Equal(95 + nPayout, Pile(frm))
            Assert.Equal(multiple > 0, frm.Controls("lblSpinResult").Text = "* * * W I N N E R * * *")
            For n As Integer = 1 To 3
                ' redWheels lists wheel numbers as digits, and a wheel's border must be red
                ' exactly when its digit appears.
                Assert.Equal(redWheels.Contains(n.ToString()), Wheel(frm, n).BorderColor = Color.Red)
            Next
            ' The bet maximum follows the pile after every round.
            Assert.Equal(Pile(frm), CInt(Bet(frm).Maximum))
        End Using
    End Sub

    <Fact>
    Public Sub PayoutRoundsDownAndAWinLeavesAtLeastOne()
        Using frm As New frmDogSpin()
            ' The indices 1, 2, 4 pay a quarter of the bet. After the bet the pile is 3 - 3 = 0,
            ' and Int(0.75) = 0, yet the round is a winner and the pile reads 1.
            PlayRound(frm, 3, 3, 1, 2, 4)
            Assert.Equal("0", frm.Controls("lblLastWinValue").Text)
            Assert.Equal(1, Pile(frm))
            Assert.Equal("* * * W I N N E R * * *", frm.Controls("lblSpinResult").Text)
        End Using
        Using frm As New frmDogSpin()
            ' A win that pays 0 leaves the pile text unchanged; the bet must still shrink to the pile.
            PlayRound(frm, 5, 3, 1, 2, 4)
            ' The pile is 5 - 3 = 2 and the win pays Int(0.75) = 0, so the earlier bet of 3 must
            ' drop to 2.
            Assert.Equal(2, Pile(frm))
            Assert.Equal(2D, Bet(frm).Maximum)
            Assert.Equal(2D, Bet(frm).Value)
        End Using
    End Sub

    ' Plays a round on a shown form and returns the caption of the message box it showed, if any,
    ' after closing that box.
    Private Shared Function MessageAfterRound(ByVal frm As frmDogSpin, ByVal nPile As Integer, ByVal ParamArray indices() As Integer) As String
        Dim sCaption As String = Nothing
        ' The timer starts before the round because a dialog shown during scoring blocks. Its Tick
        ' records the caption of the first open form other than frm and closes it.
        Using tmr As New Timer()
            tmr.Interval = 100
            AddHandler tmr.Tick, Sub()
                                     For Each box As Form In Application.OpenForms
                                         If box IsNot frm Then
                                             sCaption = box.Text
                                             box.Close()
                                             Exit For
                                         End If
                                     Next
                                 End Sub
            tmr.Start()
            frm.Show()
            PlayRound(frm, nPile, 5, indices)
            ' This gives a pending Tick a chance to run after the round, and if no other form
            ' opened, sCaption stays Nothing.
            Application.DoEvents()
        End Using
        Return sCaption
    End Function

    <Fact>
    Public Sub GameEndsWhenBrokeOrTheBankIsBroken()
        Dim frm As New frmDogSpin()
        ' The pile of 5 minus the bet of 5 is 0, and 1, 4, 1 pays nothing, so the game ends with
        ' THANKS.
        Assert.Equal("THANKS", MessageAfterRound(frm, 5, 1, 4, 1))
        Assert.True(frm.IsDisposed)

        frm = New frmDogSpin()
        ' The indices 2, 1, 5 pay twice the bet: 19996 - 5 + 10 = 20001 goes past 20000 and ends
        ' the game.
        Assert.Equal("WINNER", MessageAfterRound(frm, 19996, 2, 1, 5))
        Assert.True(frm.IsDisposed)

        Using atLimit As New frmDogSpin()
            ' 19995 - 5 + 10 = 20000 lands exactly on the limit, so no dialog opens and the form
            ' stays open.
            Assert.Null(MessageAfterRound(atLimit, 19995, 2, 1, 5))
            Assert.Equal(20000, Pile(atLimit))
            Assert.False(atLimit.IsDisposed)
        End Using
    End Sub

    <Fact>
    Public Sub BetAbovePileIsClampedWhenValidated()
        Using frm As New frmDogSpin()
            frm.Show()
            ' The maximum is raised above the pile of 100 so that 300 can be set; validating must
            ' bring both value and maximum back to the pile.
            Bet(frm).Maximum = 500
            Bet(frm).Value = 300
            frm.ValidateChildren()
            Assert.Equal(100D, Bet(frm).Value)
            Assert.Equal(100D, Bet(frm).Maximum)
        End Using
    End Sub

    <Fact>
    Public Sub ExitClosesTheWindow()
        Dim frm As New frmDogSpin()
        frm.Show()
        CType(frm.Controls("btnExit"), Button).PerformClick()
        ' The message loop is run once so the close can finish and dispose the form.
        Application.DoEvents()
        Assert.True(frm.IsDisposed)
    End Sub

    <Fact>
    Public Sub PayoutsOpensOneTableWindowAtATime()
        Using frm As New frmDogSpin()
            frm.Show()
            Dim btnPayouts As Button = frm.Controls("btnPayouts")
            Dim payouts = Function() Application.OpenForms.OfType(Of frmPayouts)().ToList()
            btnPayouts.PerformClick()
            Dim first As frmPayouts = payouts().Single()
            Assert.Equal("Payouts", first.Text)
            ' Each line of the combinations label is paired with the line of the multiples label
            ' at the same position.
            Dim table = Split(first.Controls("lblCombinations").Text, vbCrLf).Zip(Split(first.Controls("lblMultiples").Text, vbCrLf), Function(c, m) c & " " & m)
            Assert.Equal({"Combination Pays x Bet", "Three dogs of one colour 100", "Three dogs 20", "Three houses of one colour 25",
                          "Three houses 10", "Three hydrants 25", "Three bowls 20", "Three trees 5", "Three telephone poles 5",
                          "Three bones 5", "Any hydrant 3", "Any bowl 2", "Two bones 2", "One bone 1/4"}, table)

            ' A second click while the window is open must reuse it.
            btnPayouts.PerformClick()
            Assert.Same(first, payouts().Single())
            first.Close()
            Application.DoEvents()
            ' Once the first window is closed, a click must open a new one.
            btnPayouts.PerformClick()
            Using second As frmPayouts = payouts().Single()
                Assert.NotSame(first, second)
            End Using
        End Using
    End Sub

End Class
