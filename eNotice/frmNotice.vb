' Runs as a hidden tray form that polls a web service for notices, caches them in a local OLE DB
' message table and shows them as balloon tips. On load it empties that table, resets
' My.Settings.MsgID to 0 and hides itself. Timer1 then counts ticks and, at CheckUpdatesAfter,
' calls newNotice, which returns a new highest local ID, 0 when there is nothing new, or -1 when
' the call fails or returns no table. The tick handler checks that ID against a per-user maximum
' kept in UMMID.xml, so sound and balloon fire only for notices past that maximum. The shared Conn
' is opened and closed around each query, and the tray icon and blnAppLoggedIn show how the last
' poll went.
Imports System.Data.OleDb
Imports System.Security
Imports System.Security.Principal
Public Class frmNotice
    ''' <summary>
    ''' Created in the Load handler and shared by every query here; each user opens it only if it is
    ''' not already open and closes it afterwards.
    ''' </summary>
    Public Conn As OleDbConnection
    ''' <summary>
    ''' Text of the last balloon shown; sLink is what a click on the balloon tries to open.
    ''' </summary>
    Dim sHeading As String = "eNotice"
    Dim sMessage As String = "No New Notice"
    Dim sLink As String = ""
    Dim CloseTime As Long
    ''' <summary>
    ''' Counts timer ticks since the last poll and is reset to 0 after each poll or failure.
    ''' </summary>
    Dim CheckTime As Long
    Public AdvanceOptionOn As Boolean = False
    Public frmPrefWantToReLoadMe As Boolean = False
    Public frmPrefShownByUser As Boolean = False
    ''' <summary>
    ''' Stops a second message box from stacking while one is shown, since timer ticks can still
    ''' fire while a modal box is open.
    ''' </summary>
    Public ErrorMsgBoxExists As Boolean = False
    ''' <summary>
    ''' Set only after the service has answered; it gates the history menu item.
    ''' </summary>
    Public blnAppLoggedIn As Boolean = False
    Public Sub frmNotice_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Runs SetPer.exe and waits for it whenever the Windows account differs from the one
        ' saved, then saves the new account so this happens once per change.
        If My.Settings.CurrUserName <> WindowsIdentity.GetCurrent().Name Then
            Dim setPerProcess As Process = Process.Start(Application.StartupPath & "\SetPer.exe")
            setPerProcess.WaitForExit()
            setPerProcess.Close()
            My.Settings.CurrUserName = WindowsIdentity.GetCurrent().Name
            My.Settings.Save()
        End If
        My.Settings.MsgConnString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\eNotice\MsgData.xml"
        ' True lets newNotice open preferences once, on the first unreachable-server error.
        My.Settings.PreferencesBox = True
        My.Settings.Save()
        Conn = New OleDbConnection(My.Settings.MsgConnString)
        If Conn.State <> ConnectionState.Open Then Conn.Open()
        ' The cache is emptied at every start and MsgID is reset to 0 below, so the first poll
        ' refetches and re-inserts messages from the start.
        Dim comADO As New OleDbCommand("Delete From tblPushMessage", Conn)
        comADO.ExecuteNonQuery()
        Conn.Close()
        NotifyIcon1.BalloonTipTitle = "eNotice"
        NotifyIcon1.BalloonTipText = "No New Notice"
        NotifyIcon1.BalloonTipIcon = ToolTipIcon.Info
        NotifyIcon1.Icon = System.Drawing.Icon.ExtractAssociatedIcon(Application.StartupPath & "\LogOff.ico")
        blnAppLoggedIn = False
        My.Settings.MsgID = 0
        My.Settings.Save()
        Visible = False 'Hide self  
        ' First run only: opens preferences in advanced mode.
        If My.Settings.SettingBoxDFTO = False Then
            My.Settings.SettingBoxDFTO = True
            Try
                If frmHistory.Visible = True Then frmHistory.Close()
                AdvanceOptionOn = True
                frmPrefShownByUser = True
                frmPreferences.Show()
            Catch ex As Exception 'Is error occur
            End Try
        End If
        If frmPrefWantToReLoadMe = True Then
            frmPrefWantToReLoadMe = False
            If frmPrefShownByUser = True Then
                My.Settings.PreferencesBox = True
            Else
                My.Settings.PreferencesBox = False
            End If
        End If
        ' Starting at the threshold makes the first tick poll at once instead of waiting a full
        ' interval.
        CheckTime = My.Settings.CheckUpdatesAfter
    End Sub
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' The interval is measured in ticks: with CheckUpdatesAfter = 30, CheckTime climbs from 0
        ' to 30, a poll runs, and it is reset to 0 below.
        CheckTime += 1
        If CheckTime >= My.Settings.CheckUpdatesAfter Then
            Dim CurrMsgID As Long = newNotice()
            ' Only a positive ID moves MsgID forward; 0 and -1 leave it as it was.
            If CurrMsgID > 0 Then My.Settings.MsgID = CurrMsgID
            My.Settings.Save()
            If CurrMsgID > 0 Then
                Dim ds As New dsUserMaxMsgID()
                ds.ReadXml(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\eNotice\UMMID.xml")
                Dim UserMaxRecNo As Long
                For I = 0 To ds.Tables(0).Rows.Count - 1
                    ' Finds this user's row in UMMID.xml and raises MaxMsgID only when the new ID
                    ' is higher.
                    If ds.Tables(0).Rows(I).Item("UserName") = My.Settings.Email Then
                        If Not IsDBNull(ds.Tables(0).Rows(I).Item("MaxMsgID")) Then
                            UserMaxRecNo = ds.Tables(0).Rows(I).Item("MaxMsgID")
                            If CurrMsgID > UserMaxRecNo Then
                                My.Settings.MsgID = CurrMsgID
                                My.Settings.Save()
                                ds.Tables(0).Rows(I).Item("MaxMsgID") = CurrMsgID
                                ds.WriteXml(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\eNotice\UMMID.xml")
                            End If
                        End If
                        Exit For
                    End If
                Next
                ' UserMaxRecNo stays 0 if the row is missing or null. Example: stored max 12 and a
                ' restart refetches up to 12, so CurrMsgID 12 is not above 12 and nothing plays; a
                ' later 15 plays, shows, and writes 15.
                If My.Settings.NoticeSound = 1 And CurrMsgID > UserMaxRecNo Then My.Computer.Audio.Play(Application.StartupPath & "\New.wav")
                If My.Settings.ShowNotice = 1 And CurrMsgID > UserMaxRecNo Then
                    NotifyIcon1.Icon = System.Drawing.Icon.ExtractAssociatedIcon(Application.StartupPath & "\New.ico")
                    showNotice(CurrMsgID, True)
                End If
            Else
                ' -1 means the poll failed (logged-off icon); 0 means the server answered with
                ' nothing new (logged-in icon).
                If CurrMsgID = -1 Then
                    NotifyIcon1.Icon = System.Drawing.Icon.ExtractAssociatedIcon(Application.StartupPath & "\LogOff.ico")
                    blnAppLoggedIn = False
                Else
                    NotifyIcon1.Icon = System.Drawing.Icon.ExtractAssociatedIcon(Application.StartupPath & "\Login.ico")
                    blnAppLoggedIn = True
                End If
            End If
            CheckTime = 0
        End If
    End Sub

    Function newNotice() As Long
        Dim ds As New DataSet()
        Try
            Dim WSeNotice As New WSeNotice.eNotice
            WSeNotice.Url = My.Settings.WSeNotice
            ' Sends the saved credentials and the last seen MsgID to the service.
            ds = WSeNotice.NewMessage(My.Settings.Email, My.Settings.Password, My.Settings.MsgID)
            WSeNotice.Dispose()
        Catch ex As Exception
            ' A failed call waits a full interval before the next try.
            CheckTime = 0
            If ErrorMsgBoxExists = False Then
                ' Only unreachable-host or bad-URL errors prompt; any other service error silently
                ' returns -1.
                If ex.Message.StartsWith("The request failed with HTTP status 404") Or ex.Message.StartsWith("The remote name could not be resolved") _
                  Or ex.Message.StartsWith("The URI prefix is not recognized") Or ex.Message.StartsWith("Invalid URI: The Authority/Host could not be parsed") Then
                    ' Opens preferences only while PreferencesBox is True and the form does not
                    ' exist; clearing PreferencesBox afterwards stops repeated failures from
                    ' reopening it.
                    If My.Settings.PreferencesBox = True And (frmPreferences.Created = False) Then
                        ErrorMsgBoxExists = True
                        MessageBox.Show("Unable to reach server, please check your web service path", "eNotice Preferences", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        ErrorMsgBoxExists = False
                        My.Settings.PreferencesBox = False
                        Try
                            If frmHistory.Visible = True Then frmHistory.Close()
                            AdvanceOptionOn = True
                            frmPrefShownByUser = False
                            frmPreferences.Show()
                        Catch ex2 As Exception
                        End Try
                    End If
                End If
            End If
            Return -1
        End Try
        Try
            ' Makes sure this user has a UMMID.xml row, seeded with the current MsgID, so
            ' Timer1_Tick can find it. The columns are filled by position, so column 0 must be
            ' UserName and column 1 MaxMsgID.
            Dim ummID As New dsUserMaxMsgID
            ummID.ReadXml(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\eNotice\UMMID.xml")
            Dim bUsrFnd = False
            For J = 0 To ummID.Tables(0).Rows.Count - 1
                If ummID.Tables(0).Rows(J).Item("UserName") = My.Settings.Email Then
                    'If First time login no max msg log
                    'Add New Row with Max Msgid
                    bUsrFnd = True
                    Exit For
                End If
            Next
            If Not bUsrFnd Then
                Dim newUserRow As DataRow = ummID.Tables(0).NewRow()
                newUserRow(0) = My.Settings.Email
                newUserRow(1) = My.Settings.MsgID
                ummID.Tables(0).Rows.Add(newUserRow)
            End If
            ummID.WriteXml(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\eNotice\UMMID.xml")

            ' A reply with no table counts as a failure and returns -1, not 0.
            If ds.Tables.Count > 0 Then
                If ds.Tables(0).Rows.Count > 0 Then
                    Dim msgDateTime As Date
                    Dim msgHeader, msgDescription, msgURL As String
                    Dim FromUID As Integer
                    Dim ToUser As String
                    Dim msgID, UniqueMsgID As Integer
                    For Rec As Long = 0 To ds.Tables(0).Rows.Count - 1
                        msgDateTime = ds.Tables(0).Rows(Rec).Item("msgDateTime")
                        UniqueMsgID = ds.Tables(0).Rows(Rec).Item("UniqueMsgID")
                        ' Column 0 of the reply holds the sender's user ID, which is resolved to
                        ' an email below.
                        FromUID = ds.Tables(0).Rows(Rec).Item(0)
                        Dim WSeNotice As New WSeNotice.eNotice
                        WSeNotice.Url = My.Settings.WSeNotice
                        ' Two extra service calls per row map the unique ID to a local msgID and
                        ' the sender ID to an address.
                        msgID = WSeNotice.GetMessageID(UniqueMsgID)
                        Dim FromUser As String = WSeNotice.GetUserEmail(FromUID)
                        WSeNotice.Dispose()
                        ToUser = My.Settings.Email
                        msgHeader = ds.Tables(0).Rows(Rec).Item("msgHeader")
                        msgDescription = ds.Tables(0).Rows(Rec).Item("msgDescription")
                        msgURL = ds.Tables(0).Rows(Rec).Item("msgURL")
                        ' Header is cut to 63 characters. A description over 255 characters keeps
                        ' 252 plus "...", so one of 300 characters becomes 255.
                        If msgHeader.Length > 63 Then msgHeader = msgHeader.Substring(0, 63)
                        If msgDescription.Length > 255 Then msgDescription = msgDescription.Substring(0, 252) & "..."
                        ' Rows whose msgID is already cached are skipped, so refetched messages
                        ' are not inserted twice.
                        Dim comADO As New OleDbCommand("Select msgID From tblPushMessage Where msgID=" & msgID, Conn)
                        If Conn.State <> ConnectionState.Open Then Conn.Open()
                        Dim dtrADO As OleDbDataReader = comADO.ExecuteReader()
                        If dtrADO.Read Then
                        Else
                            ' OLE DB parameters are positional: the Add order below must match the
                            ' column list, and their names are not used.
                            comADO = New OleDbCommand("INSERT INTO tblPushMessage (msgID,FromUser,ToUser,msgDataTime,msgHeader,msgDescription,msgURL) VALUES (" & msgID & ",?,?,?,?,?,?)", Conn)
                            ' A Nothing value is stored as an empty string.
                            comADO.Parameters.AddWithValue("FromUser", If(FromUser, ""))
                            comADO.Parameters.AddWithValue("ToUser", If(ToUser, ""))
                            comADO.Parameters.Add("msgDataTime", OleDbType.Date).Value = msgDateTime
                            comADO.Parameters.AddWithValue("msgHeader", msgHeader)
                            comADO.Parameters.AddWithValue("msgDescription", msgDescription)
                            comADO.Parameters.AddWithValue("msgURL", msgURL)
                            comADO.ExecuteNonQuery()
                        End If
                        ' The connection is closed per row and reopened at the top of the next
                        ' pass.
                        dtrADO.Close()
                        Conn.Close()
                    Next
                End If

                ' Reaching here means the service answered, so the icon shows logged in even when
                ' no rows came back.
                NotifyIcon1.Icon = System.Drawing.Icon.ExtractAssociatedIcon(Application.StartupPath & "\Login.ico")
                blnAppLoggedIn = True
                ' Takes the highest cached ID for this user, not just the highest from this reply.
                Dim comADON As New OleDbCommand("Select Max(msgID) AS msgID from tblPushMessage Where ToUser=?", Conn)
                comADON.Parameters.AddWithValue("ToUser", If(My.Settings.Email, ""))
                If Conn.State <> ConnectionState.Open Then Conn.Open()
                Dim dtrADON As OleDbDataReader = comADON.ExecuteReader()
                Dim RetMsgID As Long
                If dtrADON.Read Then
                    If Not IsDBNull(dtrADON.Item("msgID")) Then RetMsgID = dtrADON.Item("msgID") Else RetMsgID = 0
                End If
                dtrADON.Close()
                Conn.Close()
                ' Only an ID above the saved one counts as new: with MsgID 10, a table max of 14
                ' returns 14 and a max of 10 returns 0.
                If RetMsgID <= My.Settings.MsgID Then RetMsgID = 0
                Return RetMsgID
            Else
                Return -1
            End If
        Catch ex As Exception
            ' Errors while caching or reading are shown once and reported as -1.
            CheckTime = 0
            If ErrorMsgBoxExists = False Then
                ErrorMsgBoxExists = True
                MessageBox.Show(ex.Message, "eNotice", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ErrorMsgBoxExists = False
            End If
            Return -1
        Finally
            ' This Finally runs on every path out of the second Try, including its Returns.
            If Conn.State = ConnectionState.Open Then Conn.Close()
            GC.Collect()
        End Try
    End Function

    ''' <summary>
    ''' Only the timer passes True. The menu, tray-click and history paths pass False, so viewing an
    ''' older notice does not change MsgID, which Acknowlege later sends.
    ''' </summary>
    Sub showNotice(ByVal msgID As Long, ByVal bUpdateCurrMsgID As Boolean)
        Try
            If bUpdateCurrMsgID Then My.Settings.MsgID = msgID
            My.Settings.Save()
            Dim comADON As New OleDbCommand("Select * from tblPushMessage Where ToUser=? and msgID=" & msgID, Conn)
            comADON.Parameters.AddWithValue("ToUser", If(My.Settings.Email, ""))
            If Conn.State <> ConnectionState.Open Then Conn.Open()
            Dim dtrADON As OleDbDataReader = comADON.ExecuteReader()
            ' When no row matches, for example MsgID 0 after a fresh start, the default "No New
            ' Notice" text is shown.
            If dtrADON.Read Then
                sHeading = dtrADON.Item("msgHeader")
                sMessage = dtrADON.Item("msgDescription")
                sLink = dtrADON.Item("msgURL")
            Else
                sHeading = "eNotice"
                sMessage = "No New Notice"
                sLink = ""
            End If
            dtrADON.Close()
            Conn.Close()
            ' AutoHideAfter is in seconds: 5 gives a 5000 ms timeout.
            NotifyIcon1.ShowBalloonTip(My.Settings.AutoHideAfter * 1000, sHeading, sMessage, ToolTipIcon.Info)
        Catch ex As Exception
            If Conn.State = ConnectionState.Open Then Conn.Close()
            NotifyIcon1.ShowBalloonTip(My.Settings.AutoHideAfter * 1000, "Error", ex.Message, ToolTipIcon.Error)
        End Try
    End Sub
    Private Sub NotifyIcon1_BalloonTipClicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles NotifyIcon1.BalloonTipClicked
        Try
            ' Sends the saved MsgID, not the ID of the notice whose balloon was clicked.
            Acknowlege()
            Dim sTarget As String = sLink
            If sTarget.ToLower.StartsWith("www.") Then sTarget = "http://" & sTarget
            Dim linkUri As Uri = Nothing
            If Uri.TryCreate(sTarget, UriKind.Absolute, linkUri) AndAlso (linkUri.Scheme = Uri.UriSchemeHttp OrElse linkUri.Scheme = Uri.UriSchemeHttps) Then
                ' The URL is opened only if a probe request gets a response.
                If UrlIsValid(linkUri.AbsoluteUri) Then Process.Start(linkUri.AbsoluteUri)
            End If
        Catch ex As Exception
            NotifyIcon1.Icon = System.Drawing.Icon.ExtractAssociatedIcon(Application.StartupPath & "\error.ico")
            NotifyIcon1.ShowBalloonTip(My.Settings.AutoHideAfter * 1000, "eNotice Error", ex.Message, ToolTipIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Returns True only when GetResponse succeeds. HttpWebRequest throws on error status codes, so
    ''' 404 or 500 replies also return False.
    ''' </summary>
    Private Function UrlIsValid(ByVal url As String) As Boolean
        Dim canGet As Boolean = False
        If url.ToLower.StartsWith("www.") Then
            url = "http://" & url
        End If
        Dim webResponse As System.Net.HttpWebResponse = Nothing
        Try
            Dim webRequest As System.Net.HttpWebRequest
            webRequest = System.Net.HttpWebRequest.Create(url)
            webResponse = webRequest.GetResponse()
            Return True
        Catch ex As System.Exception
            Return False 'Any exception will returns false.
        Finally
            ' Closes the response on both outcomes, so the probe leaves no open connection.
            If Not webResponse Is Nothing Then webResponse.Close()
        End Try
    End Function
    Private Sub NotifyIcon1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles NotifyIcon1.MouseUp
        ' A left click replays the current notice without changing MsgID.
        If e.Button = Windows.Forms.MouseButtons.Left Then showNotice(My.Settings.MsgID, False)
    End Sub
    Private Sub Acknowlege()
        Try
            Dim WSeNotice As New WSeNotice.eNotice
            WSeNotice.Url = My.Settings.WSeNotice
            ' Failures are ignored, so a click never reports an acknowledge error.
            WSeNotice.AckMessage(My.Settings.Email, My.Settings.Password, My.Settings.MsgID)
        Catch ex As Exception
        End Try
    End Sub
    Private Sub ExitToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        ' Clears the tray icon before End stops the process.
        NotifyIcon1.Icon = Nothing
        End
    End Sub
    Private Sub PreferencesToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PreferencesToolStripMenuItem.Click
        Try
            If frmHistory.Visible = True Then frmHistory.Close()
            ' False marks preferences opened from the menu; the automatic paths set True.
            AdvanceOptionOn = False
            frmPrefShownByUser = True
            frmPreferences.Show()
        Catch ex As Exception
        End Try
    End Sub
    Private Sub ShowNoticeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowNoticeToolStripMenuItem.Click
        showNotice(My.Settings.MsgID, False)
    End Sub
    Private Sub mnuShowHistory_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuShowHistory.Click
        Try
            If blnAppLoggedIn Then
                ' Disposes an earlier instance so ShowDialog opens a fresh form.
                If frmHistory.Created = True Then frmHistory.Dispose()
                frmHistory.ShowDialog()
            End If
        Catch ex As Exception
            MessageBox.Show("Unable to Show History", "eNotice", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub cMenu_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cMenu.Opening
        If blnAppLoggedIn Then mnuShowHistory.Enabled = True Else mnuShowHistory.Enabled = False
        Try
            ' Trims the submenu back to its first two fixed entries. With 7 items the loop runs 6
            ' times, removes 5 items, and the last passes do nothing.
            For J = 2 To mnuHistory.DropDownItems.Count
                If mnuHistory.DropDownItems.Count > 2 Then mnuHistory.DropDownItems.RemoveAt(mnuHistory.DropDownItems.Count - 1)
            Next
            ' The newest ten cached headers are listed, highest ID first.
            Dim comADON As New OleDbCommand("Select Top 10 msgID,msgHeader from tblPushMessage Where ToUser=? Order by msgID Desc", Conn)
            comADON.Parameters.AddWithValue("ToUser", If(My.Settings.Email, ""))
            If Conn.State <> ConnectionState.Open Then Conn.Open()
            Dim dtrADON As OleDbDataReader = comADON.ExecuteReader()
            ' New items are appended after the two fixed entries, so indexing starts at 2.
            Dim I As Integer = 2
            Do While dtrADON.Read()
                If Not IsDBNull(dtrADON.Item("msgID")) Then
                    mnuHistory.DropDownItems.Add(dtrADON.Item("msgHeader"))
                    mnuHistory.DropDownItems(I).Tag = dtrADON.Item("msgID")
                    ' Each rebuilt item gets its own handler; the removed items are discarded with
                    ' theirs.
                    AddHandler mnuHistory.DropDownItems(I).Click, AddressOf MsgHistoryClick
                    I += 1
                End If
            Loop
            dtrADON.Close()
            Conn.Close()
        Catch ex As Exception
        Finally
            If Conn.State = ConnectionState.Open Then Conn.Close()
        End Try
    End Sub
    Private Sub MsgHistoryClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim msgID As Long
        If TypeOf sender Is ToolStripMenuItem Then
            ' Tag holds the msgID set when the menu was built; any other sender leaves 0, which
            ' shows the default text.
            msgID = CType(sender, ToolStripMenuItem).Tag
        End If
        showNotice(msgID, False)
    End Sub
End Class
