' Lists the current user's push messages from a local OLE DB table in a grid, and lets the user
' filter them by description, resynchronize them with a web service, delete them or open one.
' Synchronizing fetches the user's messages from the service and deletes every local row for that
' user. It then inserts each fetched message unless its message ID is already stored, and reloads
' the grid. The shared connection is opened and closed around each database step, and sSQL holds
' the last query text handed to the table adapter's Fill.
Imports System.Data.OleDb

Public Class frmHistory

    ''' <summary>
    ''' Used only by the synchronize handler, which opens it only when it is not already open and
    ''' closes it after the delete, after each message and again in Finally.
    ''' </summary>
    Public SqlConn As New OleDbConnection(My.Settings.MsgConnString)
    Private sSQL As String


    Private Sub btnShowAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShowAll.Click
        ' Clearing the box raises TextChanged, whose handler refills with an empty pattern, Like
        ' '%%', so the description filter no longer narrows the list.
        txtSearch.Text = ""

    End Sub

    Private Sub txtSearch_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearch.TextChanged
        ' Apostrophes are doubled to keep them inside the SQL literals; a search for O'Neil
        ' becomes Like '%O''Neil%'.
        sSQL = "Select * from tblPushMessage Where toUser='" & Replace(My.Settings.Email, "'", "''") & "' and msgDescription Like '%" & Replace(txtSearch.Text, "'", "''") & "%'"
        Me.TblPushMessageTableAdapter.Fill(Me.MessageDataSet.tblPushMessage, sSQL)

    End Sub

    Private Sub frmHistory_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        sSQL = "Select * from tblPushMessage Where toUser='" & Replace(My.Settings.Email, "'", "''") & "'"
        Me.TblPushMessageTableAdapter.Fill(Me.MessageDataSet.tblPushMessage, sSQL)
        TblPushMessageDataGridView.Sort(TblPushMessageDataGridView.Columns(2), System.ComponentModel.ListSortDirection.Descending)

    End Sub

    Private Sub btnSynchronize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSynchronize.Click

        Dim sqlDelete As OleDbCommand
        Dim ds As DataSet
        Dim ws As WSeNotice.eNotice
        Dim iMsgNo As Long
        Dim dtMsgDataTime As Date
        Try
            ws = New WSeNotice.eNotice
            ws.Url = My.Settings.WSeNotice
            ' The first table of the returned DataSet supplies the messages. Field 0 is read as
            ' the sender's user ID, and the other fields are read by name.
            ds = ws.SyncMessage(My.Settings.Email, My.Settings.Password)
            ws.Dispose()

            If SqlConn.State <> ConnectionState.Open Then
                SqlConn.Open()
            End If

            ' This runs before the result is checked, so the user's stored rows are gone even when
            ' the service returns no tables or no rows.
            sqlDelete = New OleDbCommand("Delete From tblPushMessage WHERE ToUser=?", SqlConn)
            ' If(x, "") sends an empty string when the setting is Nothing.
            sqlDelete.Parameters.AddWithValue("@ToUser", If(My.Settings.Email, ""))
            sqlDelete.ExecuteNonQuery()
            SqlConn.Close()

            If ds.Tables.Count > 0 Then
                If ds.Tables(0).Rows.Count > 0 Then


                    For iMsgNo = 0 To ds.Tables(0).Rows.Count - 1

                        ' The fetched msgDateTime value is stored in the local column spelled
                        ' msgDataTime in the insert below.
                        dtMsgDataTime = ds.Tables(0).Rows(iMsgNo).Item("msgDateTime")


                        '-----------------------------------------------------------------------------------

                        Dim sUniqueID As String
                        sUniqueID = ds.Tables(0).Rows(iMsgNo).Item("UniqueMsgID")

                        Dim iUserID As Integer
                        iUserID = ds.Tables(0).Rows(iMsgNo).Item(0)

                        Dim iMsgID As Integer
                        Dim ws1 As New WSeNotice.eNotice
                        Dim sFromEmail As String
                        ws1.Url = My.Settings.WSeNotice
                        ' Each message costs two more service calls. UniqueMsgID is converted to
                        ' Integer and mapped to the local msgID, and the user ID from column 0 is
                        ' mapped to the sender's email.
                        iMsgID = ws1.GetMessageID(CInt(sUniqueID))
                        sFromEmail = ws1.GetUserEmail(iUserID)
                        ws1.Dispose()

                        Dim sToEmail As String = My.Settings.Email
                        Dim sHeader As String = ds.Tables(0).Rows(iMsgNo).Item("msgHeader")
                        Dim sMessage As String = ds.Tables(0).Rows(iMsgNo).Item("msgDescription")
                        Dim sURL As String = ds.Tables(0).Rows(iMsgNo).Item("msgURL")


                        '-----------------------------------------------------------------------------------

                        Dim selectMessage As New OleDbCommand("Select msgID From tblPushMessage Where msgID=" & iMsgID & " AND ToUser=?", SqlConn)
                        selectMessage.Parameters.AddWithValue("@ToUser", If(sToEmail, ""))
                        If SqlConn.State <> ConnectionState.Open Then
                            SqlConn.Open()
                        End If
                        Dim messageReader As OleDbDataReader
                        messageReader = selectMessage.ExecuteReader
                        ' Because the user's rows were just deleted, a match here can only come
                        ' from an earlier row of this same fetch, so a repeated msgID is stored
                        ' once.
                        If messageReader.Read Then
                        Else
                            ' msgID is concatenated as a number. The other values are positional ?
                            ' parameters, so the Add order must match the column list.
                            Dim insertMessage As New OleDbCommand("INSERT INTO tblPushMessage (msgID,FromUser,ToUser,msgDataTime,msgHeader,msgDescription,msgURL) VALUES (" & iMsgID & ",?,?,?,?,?,?)", SqlConn)
                            insertMessage.Parameters.AddWithValue("@FromUser", If(sFromEmail, ""))
                            insertMessage.Parameters.AddWithValue("@ToUser", If(sToEmail, ""))
                            insertMessage.Parameters.Add("@msgDataTime", OleDbType.Date).Value = dtMsgDataTime
                            insertMessage.Parameters.AddWithValue("@msgHeader", If(sHeader, ""))
                            insertMessage.Parameters.AddWithValue("@msgDescription", If(sMessage, ""))
                            insertMessage.Parameters.AddWithValue("@msgURL", If(sURL, ""))
                            insertMessage.ExecuteNonQuery()


                        End If
                        messageReader.Close()
                        ' The connection is closed after every message and reopened by the state
                        ' check on the next pass.
                        SqlConn.Close()
                    Next
                End If
                ' The in-memory table is cleared before the refill, so the grid shows only what is
                ' now stored.
                Me.MessageDataSet.tblPushMessage.Clear()
                MsgBox("Synchronization Completed Successfully")

                sSQL = "Select * from tblPushMessage Where toUser='" & Replace(My.Settings.Email, "'", "''") & "'"
                Me.TblPushMessageTableAdapter.Fill(Me.MessageDataSet.tblPushMessage, sSQL)
                TblPushMessageDataGridView.Sort(TblPushMessageDataGridView.Columns(2), System.ComponentModel.ListSortDirection.Descending)
                TblPushMessageDataGridView.Refresh()
            Else
                ' With no tables returned, only the grid's data is cleared; the database rows were
                ' already deleted above.
                Me.MessageDataSet.tblPushMessage.Clear()
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            ' This closes a connection that an exception left open partway through the loop.
            If SqlConn.State = ConnectionState.Open Then
                SqlConn.Close()
            End If
            GC.Collect()
        End Try
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Dim i As Long

        If TblPushMessageDataGridView.SelectedRows.Count > 0 Then
            ' The count is taken once, and the first selected row is removed each pass as the
            ' collection shrinks; three selected rows mean three removals of SelectedRows(0).
            For i = 0 To TblPushMessageDataGridView.SelectedRows.Count - 1

                TblPushMessageDataGridView.Rows.Remove(TblPushMessageDataGridView.SelectedRows(0))

            Next


            TblPushMessageBindingSource.EndEdit()
            ' EndEdit commits any pending edit, then Update writes the removals back to the table.
            TblPushMessageTableAdapter.Update(MessageDataSet.tblPushMessage)

            If TblPushMessageDataGridView.Rows.Count > 0 Then
                ' The first cell of the top remaining row is saved as MsgID and persisted.
                My.Settings.MsgID = TblPushMessageDataGridView.Rows(0).Cells(0).Value
                My.Settings.Save()
            End If

        End If
    End Sub

    Private Sub btnMessage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMessage.Click
        If TblPushMessageDataGridView.SelectedRows.Count > 0 Then
            ' Only the first selected row's first cell is passed to showNotice.
            frmNotice.showNotice(TblPushMessageDataGridView.SelectedRows(0).Cells(0).Value, False)
        End If
    End Sub

    Private Sub TblPushMessageDataGridView_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TblPushMessageDataGridView.DoubleClick
        If TblPushMessageDataGridView.SelectedRows.Count > 0 Then
            ' Double-click reuses the button handler.
            btnMessage_Click(sender, e)
        End If
    End Sub

End Class
