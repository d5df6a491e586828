Public Class MapClickTests
    <Fact>
    Public Sub ClickOnTheMapSendsTheHeading()
        Using rig As New Rig()
            Dim f As Form1 = rig.Form
            ' At map size 3 the picture box is 320 px square, its centre at (160, 160).
            Dim click As Action(Of Integer, Integer) =
                Sub(x, y)
                    Cursor.Position = f.PictureBox1.PointToScreen(New Point(x, y))
                    Rig.RaiseClick(f.PictureBox1)
                End Sub
            click(160, 40)
            Assert.Equal("0", f.Label5.Text)
            Assert.True(rig.HasReceived("M000"))
            click(280, 160)
            Assert.Equal("90", f.Label5.Text)
            Assert.True(rig.HasReceived("M090"))
            f.TextBox3.Text = "10"
            click(160, 40)
            Assert.Equal("10", f.Label5.Text)
            Assert.True(rig.HasReceived("M010"))
            ' The green bar points to 10 degrees, the orange offset bar beside it to 0.
            Assert.Equal(Color.Orange.ToArgb(), Rig.ScreenColor(f.PictureBox1, 160, 60).ToArgb())
            Assert.Equal(Color.LightGreen.ToArgb(), Rig.ScreenColor(f.PictureBox1, 177, 62).ToArgb())
        End Using
    End Sub
End Class
