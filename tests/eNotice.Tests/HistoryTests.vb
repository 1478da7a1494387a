Imports Xunit

Public Class HistoryTests
    Inherits Desktop

    Private Shared Function ShownIDs(ByVal history As Global.eNotice.frmHistory) As Integer()
        Return history.TblPushMessageDataGridView.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CInt(r.Cells(0).Value)).ToArray()
    End Function

    Private Function OpenHistory() As Global.eNotice.frmHistory
        StartAndPoll()
        Dim history As Global.eNotice.frmHistory = Forms.frmHistory
        history.Show()
        Return history
    End Function

    ' Show History in the tray menu opens the user's notices, newest first.
    <Fact>
    Public Sub ShowHistoryListsTheUsersNoticesNewestFirst()
        Dim notice As Global.eNotice.frmNotice = StartAndPoll()
        Dim shown() As Integer = Nothing

        WhileModal(Sub() notice.mnuShowHistory.PerformClick(), Sub(form) shown = ShownIDs(CType(form, Global.eNotice.frmHistory)))

        Assert.Equal(Enumerable.Range(41, 12).Reverse().ToArray(), shown)
    End Sub

    ' Search filters on the message text as it is typed, an apostrophe in it or in the email
    ' included; Show All shows every notice again.
    <Fact>
    Public Sub SearchFiltersOnTheMessageAndShowAllClearsIt()
        Dim data As XElement = Notices(12)
        data.<User>.Last().@Email = "o'neil@example.com"
        data.<Notice>.First().@msgDescription = "Bob's party"
        WriteService(data)
        Settings.Email = "o'neil@example.com"
        Dim history As Global.eNotice.frmHistory = OpenHistory()

        history.txtSearch.Text = "notice 1"
        Assert.Equal({52, 51, 50}, ShownIDs(history))
        history.txtSearch.Text = "Bob's"
        Assert.Equal({41}, ShownIDs(history))

        history.btnShowAll.PerformClick()
        Assert.Equal("", history.txtSearch.Text)
        Assert.Equal(12, ShownIDs(history).Length)
    End Sub

    ' Synchronize replaces the user's stored notices with all of the service's, acknowledged ones too.
    <Fact>
    Public Sub SynchronizeReplacesTheStoredNoticesWithTheServices()
        Dim history As Global.eNotice.frmHistory = OpenHistory()
        Dim data As XElement = Notices(13)
        data.<Delivery>.Last().@Acknowledged = "true"
        data.<Delivery>.First().Remove()
        WriteService(data)

        Dim boxes As List(Of String) = WhileModal(Sub() history.btnSynchronize.PerformClick())

        Assert.Equal({"Synchronization Completed Successfully"}, boxes)
        Assert.Equal(Enumerable.Range(42, 12).Reverse().ToArray(), ShownIDs(history))
        Assert.Equal(Enumerable.Range(42, 12).Reverse().ToArray(), StoreRows().Select(Function(r) CInt(r(0))).ToArray())
    End Sub

    ' The table adapter behind Delete Message writes the rows deleted from the history's data set
    ' back to the store. (Mono's DataGridView does not pass Rows.Remove on to a bound list, so the
    ' button itself deletes nothing there.)
    <Fact>
    Public Sub TheHistorysTableAdapterDeletesTheRowsDeletedFromItsDataSet()
        Dim history As Global.eNotice.frmHistory = OpenHistory()
        history.MessageDataSet.tblPushMessage.FindBymsgID(52).Delete()
        history.MessageDataSet.tblPushMessage.FindBymsgID(50).Delete()

        history.TblPushMessageTableAdapter.Update(history.MessageDataSet.tblPushMessage)

        Assert.Equal({51, 49, 48, 47, 46, 45, 44, 43, 42, 41}, StoreRows().Select(Function(r) CInt(r(0))).ToArray())
    End Sub

    ' Show Message shows the selected row's notice in frmNotice's balloon.
    <Fact>
    Public Sub ShowMessageShowsTheSelectedNotice()
        Dim history As Global.eNotice.frmHistory = OpenHistory()
        history.TblPushMessageDataGridView.ClearSelection()
        history.TblPushMessageDataGridView.Rows(7).Selected = True

        history.btnMessage.PerformClick()

        Assert.Equal("Notice 5", Field(Forms.frmNotice, "sHeading"))
        Assert.Equal(52L, Settings.MsgID)
    End Sub

End Class
