Imports System.IO
Imports System.Security.Principal
Imports Mono.Unix
Imports Xunit

Public Class NoticeTests
    Inherits Desktop

    ' A new Windows user runs SetPer first; the store is emptied; the first start opens
    ' Preferences with the web service path.
    <Fact>
    Public Sub FirstStartRunsSetPerEmptiesTheStoreAndOpensPreferencesWithTheServicePath()
        Settings.CurrUserName = "someone else"
        Settings.SettingBoxDFTO = False
        Settings.Save()
        Call New UnixFileInfo(Path.Combine(DataFolder, "UMMID.xml")).SetOwner("nobody")
        Execute("Insert Into tblPushMessage (msgID, ToUser) Values (40, 'demo@example.com')")

        Dim notice As Global.eNotice.frmNotice = DefaultNotice()
        notice.Show()

        Assert.Equal(WindowsIdentity.GetCurrent().Name, Settings.CurrUserName)
        Assert.Equal(UnixUserInfo.GetRealUser().UserName, New UnixFileInfo(Path.Combine(DataFolder, "UMMID.xml")).OwnerUser.UserName)
        Assert.Equal("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\eNotice\MsgData.xml", Settings.MsgConnString)
        Assert.Empty(StoreRows())
        Assert.False(notice.blnAppLoggedIn)
        Assert.True(Forms.frmPreferences.Visible)
        Assert.True(Forms.frmPreferences.txtWebService.Visible)
        Assert.Equal(ServiceUrl, Forms.frmPreferences.txtWebService.Text)
    End Sub

    ' A poll stores the new notices, moves UMMID.xml on and shows the newest in a balloon.
    <Fact>
    Public Sub APollStoresNewNoticesAndShowsTheNewest()
        Dim notice As Global.eNotice.frmNotice = StartAndPoll()

        Dim rows As List(Of Object()) = StoreRows()
        Assert.Equal(Enumerable.Range(41, 12).Reverse().ToArray(), rows.Select(Function(r) CInt(r(0))).ToArray())
        Assert.Equal({"office@example.com", Email, "Notice 12", "Text of notice 12"}, rows(0).Skip(1).Select(Function(v) CStr(v)).ToArray())
        Assert.Equal("52", UserMaxMsgID()(Email))
        Assert.Equal(52L, Settings.MsgID)
        Assert.Equal("Notice 12", Field(notice, "sHeading"))
    End Sub

    <Fact>
    Public Sub LongHeadersAndDescriptionsAreCutWhenStored()
        Dim data As XElement = Notices(1)
        data.<Notice>.Single().@msgHeader = New String("h"c, 64)
        data.<Notice>.Single().@msgDescription = New String("d"c, 256)
        WriteService(data)

        StartAndPoll()

        Assert.Equal(New String("h"c, 63), StoreRows()(0)(3))
        Assert.Equal(New String("d"c, 252) & "...", StoreRows()(0)(4))
    End Sub

    ' newNotice gives -1 on a logged-off answer, the newest msgID when it is above MsgID, else 0.
    <Fact>
    Public Sub NewNoticeReturnsMinusOneTheNewIDOrZero()
        Dim notice As Global.eNotice.frmNotice = DefaultNotice()
        notice.frmNotice_Load(notice, EventArgs.Empty)
        Settings.Password = "wrong"
        Assert.Equal(-1L, notice.newNotice())
        Assert.Empty(StoreRows())

        Settings.Password = "demo"
        Assert.Equal(52L, notice.newNotice())
        Settings.MsgID = 52
        Assert.Equal(0L, notice.newNotice())
    End Sub

    ' UMMID.xml gets a row for a user seen for the first time, and its maximum only moves forward:
    ' notices at or below it play no sound and show no balloon.
    <Fact>
    Public Sub TheUsersMaximumOnlyMovesForward()
        Dim notice As Global.eNotice.frmNotice = DefaultNotice()
        notice.frmNotice_Load(notice, EventArgs.Empty)
        Settings.MsgID = 7
        notice.newNotice()
        Assert.Equal("7", UserMaxMsgID()(Email))

        Dim ummid As New Global.eNotice.dsUserMaxMsgID()
        ummid.tblUserMaxMsgID.AddtblUserMaxMsgIDRow(Email, "60")
        ummid.WriteXml(Path.Combine(DataFolder, "UMMID.xml"))
        StartAndPoll()

        Assert.Equal("60", UserMaxMsgID()(Email))
        Assert.Equal("eNotice", Field(notice, "sHeading"))
    End Sub

    <Fact>
    Public Sub AWrongPasswordShowsLoggedOff()
        Settings.Password = "wrong"
        Dim notice As Global.eNotice.frmNotice = DefaultNotice()
        notice.Show()

        ' Load sets CheckTime to the interval, and the poll sets it back to 0.
        Assert.Empty(Pump(Function() CLng(Field(notice, "CheckTime")) = 0, 15))
        Assert.False(notice.blnAppLoggedIn)
        Assert.Empty(StoreRows())
    End Sub

    ' A poll that finds nothing new, or fails, keeps the current notice.
    <Fact>
    Public Sub APollWithNothingNewOrAFailureKeepsTheCurrentNotice()
        Dim notice As Global.eNotice.frmNotice = StartAndPoll()
        ' Two ticks of the one-second timer reach CheckUpdatesAfter (2): the next poll.
        CallPrivate(notice, "Timer1_Tick", notice, EventArgs.Empty)
        CallPrivate(notice, "Timer1_Tick", notice, EventArgs.Empty)
        Assert.Equal(52L, Settings.MsgID)

        Settings.Password = "wrong"
        CallPrivate(notice, "Timer1_Tick", notice, EventArgs.Empty)
        CallPrivate(notice, "Timer1_Tick", notice, EventArgs.Empty)
        Assert.False(notice.blnAppLoggedIn)
        notice.ShowNoticeToolStripMenuItem.PerformClick()
        Assert.Equal("Notice 12", Field(notice, "sHeading"))
    End Sub

    ' An address the client cannot use opens the "Unable to reach server" box once, then Preferences.
    <Fact>
    Public Sub AnUnusableServicePathPromptsOnceAndOpensPreferences()
        Settings.WSeNotice = "abc://127.0.0.1/eNotice.asmx"
        Dim notice As Global.eNotice.frmNotice = DefaultNotice()
        notice.Show()

        Dim boxes As List(Of String) = Pump(Function() False, 5)

        Assert.Equal({"Unable to reach server, please check your web service path"}, boxes)
        Assert.True(Forms.frmPreferences.Visible)
        Assert.True(Forms.frmPreferences.txtWebService.Visible)
    End Sub

    ' A click on the balloon acknowledges the current notice to the service and opens the
    ' notice's link in the browser, unless a request to the link fails.
    <Fact>
    Public Sub ClickingTheBalloonAcknowledgesTheNoticeAndOpensItsLink()
        Dim data As XElement = Notices(12)
        data.<Notice>.First().@msgURL = "http://127.0.0.1:18731/missing"
        data.<Notice>.Last().@msgURL = ServiceUrl
        WriteService(data)
        Dim notice As Global.eNotice.frmNotice = StartAndPoll()

        notice.showNotice(41, False)
        CallPrivate(notice, "NotifyIcon1_BalloonTipClicked", notice, EventArgs.Empty)
        notice.ShowNoticeToolStripMenuItem.PerformClick()
        CallPrivate(notice, "NotifyIcon1_BalloonTipClicked", notice, EventArgs.Empty)

        Assert.Equal({ServiceUrl}, OpenedLinks())
        Dim acknowledged = From d In XElement.Load(ServiceData).<Delivery> Where d.@Acknowledged = "true" Select d.@msgID
        Assert.Equal({"52"}, acknowledged)
    End Sub

    ' A left click on the icon and Show Notice show the current notice.
    <Fact>
    Public Sub ShowNoticeAndALeftClickShowTheCurrentNotice()
        Dim notice As Global.eNotice.frmNotice = StartAndPoll()
        notice.showNotice(41, False)
        Assert.Equal("Notice 1", Field(notice, "sHeading"))

        notice.ShowNoticeToolStripMenuItem.PerformClick()
        Assert.Equal("Notice 12", Field(notice, "sHeading"))

        notice.showNotice(41, False)
        CallPrivate(notice, "NotifyIcon1_MouseUp", notice, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
        Assert.Equal("Notice 12", Field(notice, "sHeading"))
    End Sub

    ' The context menu lists the ten newest notices; a click on one shows it. Show History
    ' is enabled only when logged in.
    <Fact>
    Public Sub TheHistoryMenuListsTheTenNewestNotices()
        Dim notice As Global.eNotice.frmNotice = DefaultNotice()
        notice.Show()
        notice.cMenu.Show(Point.Empty)
        Assert.False(notice.mnuShowHistory.Enabled)
        notice.cMenu.Close()
        StartAndPoll()

        notice.cMenu.Show(Point.Empty)
        notice.cMenu.Show(Point.Empty)

        Assert.True(notice.mnuShowHistory.Enabled)
        Dim items = notice.mnuHistory.DropDownItems.Cast(Of ToolStripItem)().Skip(2).ToList()
        Assert.Equal(Enumerable.Range(3, 10).Reverse().Select(Function(i) "Notice " & i).ToArray(), items.Select(Function(i) i.Text).ToArray())
        items.Last().PerformClick()
        Assert.Equal("Notice 3", Field(notice, "sHeading"))
    End Sub

    ' Preferences shows the settings, refuses seconds outside 2 to 960, saves valid ones and
    ' reloads frmNotice; Advance shows and hides the service path; Cancel closes.
    <Fact>
    Public Sub PreferencesShowsChecksAndSavesTheSettings()
        Dim notice As Global.eNotice.frmNotice = DefaultNotice()
        notice.Show()
        notice.PreferencesToolStripMenuItem.PerformClick()
        Dim preferences As Global.eNotice.frmPreferences = Forms.frmPreferences
        Assert.Equal({Email, "demo", "6", "2"}, {preferences.txtEmail.Text, preferences.txtPassword.Text, preferences.txtHide.Text, preferences.txtUpdates.Text})
        Assert.False(preferences.txtWebService.Visible)
        preferences.btnAdvance.PerformClick()
        Assert.True(preferences.txtWebService.Visible)

        preferences.txtEmail.Text = "office@example.com"
        preferences.txtPassword.Text = "office"
        preferences.txtHide.Text = "10"
        preferences.txtUpdates.Text = "961"
        Assert.Equal({"Invalid Seconds Data You can only enter between 2 to 960."}, WhileModal(Sub() preferences.btnOK.PerformClick()))
        Assert.Equal(Email, Settings.Email)

        preferences.txtUpdates.Text = "960"
        Assert.Empty(WhileModal(Sub() preferences.btnOK.PerformClick()))
        Assert.Equal({"office@example.com", "office", "10", "960"}, {Settings.Email, Settings.Password, CStr(Settings.AutoHideAfter), CStr(Settings.CheckUpdatesAfter)})
        ' What the settings file holds of the password, reloaded from it, is not the password itself.
        Assert.NotEqual("office", CStr(Settings.PropertyValues("Password").SerializedValue))
        Assert.False(preferences.Visible)
        Assert.False(notice.frmPrefWantToReLoadMe)

        notice.PreferencesToolStripMenuItem.PerformClick()
        Forms.frmPreferences.btnCancel.PerformClick()
        Assert.False(Forms.frmPreferences.Visible)
    End Sub

    ' The demo account link opens its page in the browser.
    <Fact>
    Public Sub TheDemoAccountLinkOpensItsPage()
        DefaultNotice().Show()
        Dim preferences As Global.eNotice.frmPreferences = Forms.frmPreferences
        preferences.Show()

        CallPrivate(preferences, "lnklblDemoAccount_LinkClicked", preferences.lnklblDemoAccount, New LinkLabelLinkClickedEventArgs(preferences.lnklblDemoAccount.Links(0)))

        Assert.Equal({"http://www.poster-demo.example/CreateDemo.aspx"}, OpenedLinks())
    End Sub

    <Fact>
    Public Sub PreferencesRefusesSecondsThatAreNotNumbersOrMissing()
        DefaultNotice().Show()
        Dim preferences As Global.eNotice.frmPreferences = Forms.frmPreferences
        preferences.Show()

        preferences.txtHide.Text = "ten"
        Dim notANumber As List(Of String) = WhileModal(Sub() preferences.btnOK.PerformClick())
        preferences.txtHide.Text = " "
        Dim missing As List(Of String) = WhileModal(Sub() preferences.btnOK.PerformClick())

        Assert.Equal({"Invalid Seconds Data You can only enter between 2 to 960."}, notANumber)
        Assert.Equal(notANumber, missing)
        Assert.True(preferences.Visible)
    End Sub

End Class
