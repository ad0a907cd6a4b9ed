Imports ClearMem

Public Class ClearMemTests
    <Fact>
    Sub ShowsTheReportedLoadAndClearsMemory()
        Using form As New frmClearMem
            form.Show()
            ' Clicking Clear also runs the tick handler, so the buffer and the label are filled
            ' without waiting for the timer.
            form.btnClear.PerformClick()
            ' After the call, dwLength must read 32 and the load must lie within 1 to 100.
            Assert.Equal(32, Module1.lpBuffer.dwLength)
            Assert.InRange(Module1.lpBuffer.dwMemoryLoad, 1, 100)
            Assert.Equal("Memory Load: " & Module1.lpBuffer.dwMemoryLoad & "%", form.lblLoad.Text)
        End Using
    End Sub

    ''' <summary>
    ''' Reads the drawn rows back from the screen: rows turn to the first pen from the bottom up as
    ''' usage rises, one row for every 10 percent, and none at 0.
    ''' </summary>
    <Fact>
    Sub RowsTakeTheUsageColourFromTheBottomUp()
        ' The form is placed at the screen origin so that the picture box is on screen for
        ' CopyFromScreen to read.
        Using form As New Form With {.StartPosition = FormStartPosition.Manual, .Location = New Point(0, 0)}
            ' Being 41 pixels high leaves room for eleven sample rows, read every 3 pixels from
            ' y=5 down to y=35.
            Dim pic As New PictureBox With {.Size = New Size(60, 41), .BackColor = Color.Black}
            form.Controls.Add(pic)
            form.Show()
            Application.DoEvents()
            ' At 35 the four lowest sampled rows read R and the seven above them read G.
            Assert.Equal("GGGGGGGRRRR", ReadRows(pic, 35))
            Assert.Equal("GGGGGGGGGGG", ReadRows(pic, 0))
            Assert.Equal("RRRRRRRRRRR", ReadRows(pic, 100))
        End Using
    End Sub

    Private Function ReadRows(ByVal pic As PictureBox, ByVal usage As Integer) As String
        Module1.DrawUsage(usage, pic)
        Application.DoEvents()
        Dim rows As String = ""
        Using shot As New Bitmap(pic.Width, pic.Height)
            Using g As Graphics = Graphics.FromImage(shot)
                ' Copies the control's area as it is shown on screen into the bitmap, so the test
                ' checks what was actually drawn.
                g.CopyFromScreen(pic.PointToScreen(Point.Empty), Point.Empty, pic.Size)
            End Using
            For x As Integer = 0 To 10
                Dim c As Color = shot.GetPixel(30, 5 + x * 3)
                ' A green component of C0 reads as R and one of 40 reads as G; any other colour is
                ' written as "?" with its value, so a failure shows the colour it found.
                rows &= If(c.G = &HC0, "R", If(c.G = &H40, "G", "?" & c.ToString()))
            Next
        End Using
        Return rows
    End Function
End Class
