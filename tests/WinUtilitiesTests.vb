''' <summary>
''' Checks that Form1's title shows 30 − 5 = 25 trial days left after a first use five days ago.
''' </summary>
Public Class WinUtilitiesTests
    <Fact>
    Sub TitleShowsTheDaysLeft()
        WithProductValues(DaysAgo(5), Nothing,
            Sub()
                Using form As New WinUtilities.Form1
                    Assert.Equal("WinUtilities 1.0 (Unregistered - 25 days left)", form.Text)
                End Using
            End Sub)
    End Sub
End Class
