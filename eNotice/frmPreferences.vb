''' <summary>
''' Edits the user's notification preferences (email, password, show-notice and sound flags, two
''' timing values in seconds, and the web service address) stored in My.Settings. Load copies the
''' stored values into the controls and sizes the form according to frmNotice.AdvanceOptionOn, a
''' flag on frmNotice's default instance that btnAdvance toggles and that stays set for later
''' openings of this form. OK saves the settings only when both timing boxes hold numbers from 2 to
''' 960, then re-runs frmNotice's load routine so the new values take effect, and closes. Cancel
''' closes without saving.
''' </summary>
Public Class frmPreferences
    
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' The web service address is saved and applied to the proxy before the timing fields are
        ' checked, so it is kept even when the checks below reject the input and the form stays
        ' open.
        If frmNotice.AdvanceOptionOn = True Then
            My.Settings.WSeNotice = Me.txtWebService.Text
            My.Settings.Save()
            My.WebServices.eNotice.Url = Me.txtWebService.Text
        End If


        ' And does not short-circuit, so every test runs; a blank box fails here rather than in
        ' IsNumeric.
        If Me.txtHide.Text.Trim <> "" And Me.txtUpdates.Text.Trim <> "" Then
            If IsNumeric(Me.txtHide.Text) And IsNumeric(Me.txtUpdates.Text) Then              
                ' With late binding the text is converted to a number for each comparison: "960"
                ' passes and "961" fails. "2.5" also passes, and CLng below rounds it to 2.
                If Me.txtHide.Text >= 2 And Me.txtHide.Text <= 960 And Me.txtUpdates.Text >= 2 And Me.txtUpdates.Text <= 960 Then
                    My.Settings.Email = Me.txtEmail.Text
                    My.Settings.Password = Me.txtPassword.Text
                    My.Settings.ShowNotice = Me.chkShowNotice.CheckState
                    My.Settings.NoticeSound = Me.chkPlaySound.CheckState
                    My.Settings.AutoHideAfter = CLng(Me.txtHide.Text)
                    My.Settings.CheckUpdatesAfter = CLng(Me.txtUpdates.Text)
                    My.Settings.Save()
                    ' Reload re-reads the saved values into My.Settings before frmNotice's load
                    ' routine reads them.
                    My.Settings.Reload()

                    'For Automatice ReLoad
                    frmNotice.frmPrefWantToReLoadMe = True 
                    ' The flag is set before this call so frmNotice's load code can tell it is
                    ' being re-run from this form; this form's sender and e are passed on.
                    frmNotice.frmNotice_Load(sender, e)
                    Me.Close()
                Else
                    MessageBox.Show("Invalid Seconds Data You can only enter between 2 to 960.", _
                    "Wrong Values", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            Else
                MessageBox.Show("Invalid Seconds Data You can only enter between 2 to 960.", _
                "Wrong Values", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Else
            MessageBox.Show("Invalid Seconds Data You can only enter between 2 to 960.", _
            "Wrong Values", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    Private Sub frmPreferences_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.txtEmail.Text = My.Settings.Email
        Me.txtPassword.Text = My.Settings.Password
        Me.chkShowNotice.CheckState = My.Settings.ShowNotice
        Me.chkPlaySound.CheckState = My.Settings.NoticeSound
        ' The stored numbers are converted implicitly to text for the boxes.
        Me.txtHide.Text = My.Settings.AutoHideAfter
        Me.txtUpdates.Text = My.Settings.CheckUpdatesAfter
        Me.txtWebService.Text = My.Settings.WSeNotice
        ' This uses the same two layouts as btnAdvance_Click. The advanced layout is 20 pixels
        ' taller, and the buttons and link sit 24 pixels lower to make room for the web service
        ' label and box.
        If frmNotice.AdvanceOptionOn = True Then
            Me.Height = 195
            Me.lnklblDemoAccount.Location = New Point(Me.lnklblDemoAccount.Location.X, 150)
            Me.btnOK.Location = New Point(Me.btnOK.Location.X, 145)
            Me.btnCancel.Location = New Point(Me.btnCancel.Location.X, 145)
            Me.lblWebServicePath.Visible = True
            Me.txtWebService.Visible = True
        Else
            Me.Height = 175
            Me.lnklblDemoAccount.Location = New Point(Me.lnklblDemoAccount.Location.X, 126)
            Me.btnOK.Location = New Point(Me.btnOK.Location.X, 121)
            Me.btnCancel.Location = New Point(Me.btnCancel.Location.X, 121)
            Me.lblWebServicePath.Visible = False
            Me.txtWebService.Visible = False
        End If
    End Sub

    Private Sub btnAdvance_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdvance.Click
        ' This toggles the shared flag, so the chosen mode also controls whether OK saves the web
        ' service address.
        If Not frmNotice.AdvanceOptionOn = True Then
            frmNotice.AdvanceOptionOn = True
            Me.Height = 195
            Me.lnklblDemoAccount.Location = New Point(Me.lnklblDemoAccount.Location.X, 150)
            Me.btnOK.Location = New Point(Me.btnOK.Location.X, 145)
            Me.btnCancel.Location = New Point(Me.btnCancel.Location.X, 145)
            Me.lblWebServicePath.Visible = True
            Me.txtWebService.Visible = True
        Else
            frmNotice.AdvanceOptionOn = False
            Me.Height = 175
            Me.lnklblDemoAccount.Location = New Point(Me.lnklblDemoAccount.Location.X, 126)
            Me.btnOK.Location = New Point(Me.btnOK.Location.X, 121)
            Me.btnCancel.Location = New Point(Me.btnCancel.Location.X, 121)
            Me.lblWebServicePath.Visible = False
            Me.txtWebService.Visible = False
        End If
    End Sub

    Private Sub lnklblDemoAccount_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnklblDemoAccount.LinkClicked
        ' Opens the demo-account page through the shell, which normally uses the default browser.
        Process.Start("http://www.poster-demo.example/CreateDemo.aspx")
    End Sub
End Class
