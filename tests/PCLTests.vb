Imports PCL

''' <summary>
''' Each test sets the product's FirstUse value through WithProductValues, which puts the registry
''' back afterwards. DetermineRegistered returns the days left as a string, or "Expired".
''' </summary>
Public Class TrialTests
    <Fact>
    Sub FirstCallRecordsTodayAndGivesThirtyDays()
        WithProductValues(Nothing, Nothing,
            Sub()
                ' With no FirstUse value, the first call writes today's date in yyyy-MM-dd form
                ' and reports the full 30 days.
                Assert.Equal("30", MyClsDetermineRegister.DetermineRegistered())
                Assert.Equal(DaysAgo(0), ReadFirstUse())
            End Sub)
    End Sub

    <Fact>
    Sub CountsDownFromTheDayOfFirstUse()
        ' A first use 29 days ago leaves 30 − 29 = 1 day.
        WithProductValues(DaysAgo(29), Nothing, Sub() Assert.Equal("1", MyClsDetermineRegister.DetermineRegistered()))
    End Sub

    <Fact>
    Sub ExpiresThirtyDaysAfterFirstUseOrWithTheClockSetBack()
        ' At 30 days the count reaches 30 − 30 = 0, which is reported as expired rather than "0".
        WithProductValues(DaysAgo(30), Nothing, Sub() Assert.Equal("Expired", MyClsDetermineRegister.DetermineRegistered()))
        ' DaysAgo(-1) yields tomorrow's date. A first use in the future counts as expired too.
        WithProductValues(DaysAgo(-1), Nothing, Sub() Assert.Equal("Expired", MyClsDetermineRegister.DetermineRegistered()))
    End Sub
End Class

Public Class PasswordTests
    <Fact>
    Sub NoPasswordRecordedPassesWithoutAsking()
        ' With no Password value, DeterminePWD returns True without opening any dialog, so no
        ' answer is queued.
        WithProductValues(DaysAgo(0), Nothing, Sub() Assert.True(DeterminePassword.DeterminePWD()))
    End Sub

    <Fact>
    Sub OnlyTheRecordedPasswordPasses()
        WithProductValues(DaysAgo(0), "secret",
            Sub()
                ' The answer must be queued before each call, because DeterminePWD blocks in a
                ' modal dialog. The helper's timer fires inside that dialog's message loop.
                AnswerNextDialog("secret")
                Assert.True(DeterminePassword.DeterminePWD())
                AnswerNextDialog("wrong")
                Assert.False(DeterminePassword.DeterminePWD())
                ' Pressing Cancel without typing anything also returns False.
                AnswerNextDialog(Nothing, "Cancel")
                Assert.False(DeterminePassword.DeterminePWD())
            End Sub)
    End Sub
End Class

Public Class SorterTests
    <Fact>
    Sub SortsByTheClickedColumnAndReversesOnASecondClick()
        Using list As New ListView
            list.CreateControl()
            list.Items.Add(New ListViewItem(New String() {"b", "2"}))
            list.Items.Add(New ListViewItem(New String() {"a", "3"}))
            list.Items.Add(New ListViewItem(New String() {"c", "1"}))
            ' This joins one column's texts in the list's current row order. "123" therefore means
            ' the rows are ordered by that column.
            Dim texts = Function(column As Integer) String.Join("", list.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(column).Text))
            ' Column 1 holds 2, 3, 1, so an ascending sort gives 1, 2, 3. A second click on the
            ' same column reverses the order. Clicking a different column gives ascending order
            ' again.
            clsListViewItemSorter.sortListView(list, New ColumnClickEventArgs(1))
            Assert.Equal("123", texts(1))
            clsListViewItemSorter.sortListView(list, New ColumnClickEventArgs(1))
            Assert.Equal("321", texts(1))
            clsListViewItemSorter.sortListView(list, New ColumnClickEventArgs(0))
            Assert.Equal("abc", texts(0))
        End Using
    End Sub
End Class

Public Class IconTests
    <Fact>
    Sub GivesTheRequestedSizeAndNothingForAMissingFile()
        ' GetTempFileName creates a real empty file. After it is deleted, the same path, and a
        ' Nothing path, both yield Nothing.
        Dim path As String = IO.Path.GetTempFileName()
        Try
            Assert.Equal(16, MyClsIcon.GetDefaultIcon(path, MyClsIcon.IconSize.Small_Size, "").Width)
            Assert.Equal(32, MyClsIcon.GetDefaultIcon(path, MyClsIcon.IconSize.LargeIcon, "").Width)
        Finally
            IO.File.Delete(path)
        End Try
        Assert.Null(MyClsIcon.GetDefaultIcon(path, MyClsIcon.IconSize.Small_Size, ""))
        Assert.Null(MyClsIcon.GetDefaultIcon(Nothing, MyClsIcon.IconSize.Small_Size, ""))
    End Sub
End Class
