''' <summary>
''' Hosts a usrSlotWheel on a bare form and checks one roll step, reached by reflection. It then
''' checks a full spin, which runs under the message loop until WheelStopped reports the centre
''' image index.
''' </summary>
Public Class WheelTests

    <Fact>
    Public Sub SpinWheelRollsAndReportsTheCentreIndex()
        Using frm As New Form()
            Dim wheel As New usrSlotWheel()
            frm.Controls.Add(wheel)
            frm.Show()
            Dim lblImage As Label = wheel.Controls("lblImage")
            lblImage.ImageIndex = 39
            ' Rolling from 39, the last of 40, wraps the centre to 0, with 39 above and 1 below.
            Invoke(wheel, "RollImage")
            Assert.Equal(39, CType(wheel.Controls("lblPreviousImage"), Label).ImageIndex)
            Assert.Equal(0, lblImage.ImageIndex)
            Assert.Equal(1, CType(wheel.Controls("lblNextImage"), Label).ImageIndex)

            Dim stoppedAt As Object = Nothing
            AddHandler wheel.WheelStopped, Sub(i As Object) stoppedAt = i
            wheel.SpinWheel()
            PumpUntil(Function() stoppedAt IsNot Nothing)
            ' Without a slowdown delay the speed grows from the first tick, so it rolls 37 times.
            Assert.Equal(37, stoppedAt)
            Assert.Equal(37, lblImage.ImageIndex)
        End Using
    End Sub

End Class
