' Adds a new announcement row or edits an existing one, using the shared gMessageID to choose the
' mode (above zero means edit that row). On load, edit mode fills the controls from the database,
' while add mode defaults to a one-week window. The explorer bar's Save item builds one SQL
' statement from the controls and runs it through nonquerySQL. Any item click then closes the
' form.
Imports System.Data.SqlClient
Imports System.Data.Sql
Imports Infragistics.Win.UltraWinExplorerBar

Public Class frmAnnouncementAddEdit
    Private Sub PopulateForm()
        Dim sSQL As String
        Dim lDataset As DataSet
        sSQL = "SELECT AnnouncementID, AnnouncementMessage, AnnouncementStartDate, AnnouncementEndDate, AnnouncementIsActive, AnnouncementIsComplete " & _
        "FROM tAnnouncements WHERE (AnnouncementID = " & gMessageID & ")"
        lDataset = returnSQLDataset(sSQL, "tAnnouncements")
        ' With no matching row the controls keep their designer values, and no error is shown.
        If lDataset.Tables(0).Rows.Count > 0 Then
            txtMessage.Text = CStr(lDataset.Tables(0).Rows(0)("AnnouncementMessage"))
            dtStart.Value = lDataset.Tables(0).Rows(0)("AnnouncementStartDate")
            dtEnd.Value = lDataset.Tables(0).Rows(0)("AnnouncementEndDate")
            chkIsActive.Checked = CBool(lDataset.Tables(0).Rows(0)("AnnouncementIsActive"))
        End If
    End Sub

    Private Sub SaveData()
        Dim sSQL As String
        Dim iStatus As Integer

        ' Zero or a negative ID falls through to the INSERT branch.
        If gMessageID > 0 Then
            ' Edit Call
            If chkIsActive.Checked = True Then
                iStatus = 1
            Else
                iStatus = 0
            End If
            ' Doubling single quotes keeps the message inside one SQL string literal. Start is
            ' pinned to 00:00:00 and end to 23:59:59, so the whole end day is included.
            sSQL = "UPDATE tAnnouncements SET AnnouncementMessage = '" & txtMessage.Text.Replace("'", "''") & "', AnnouncementStartDate = CONVERT(DATETIME, '" & Format(dtStart.Value, "yyyy-MM-dd") & " 00:00:00', 102), AnnouncementEndDate = CONVERT(DATETIME, '" & Format(dtEnd.Value, "yyyy-MM-dd") & " 23:59:59', 102), AnnouncementIsActive = " & iStatus & _
            " WHERE (AnnouncementID = " & gMessageID & ")"
        Else
            ' ADD Call
            sSQL = "INSERT INTO tAnnouncements (AnnouncementMessage, AnnouncementStartDate, AnnouncementEndDate, AnnouncementIsActive, AnnouncementIsComplete) " & _
            "VALUES ('" & txtMessage.Text.Replace("'", "''") & "', CONVERT(DATETIME, '" & Format(dtStart.Value, "yyyy-MM-dd") & " 00:00:00', 102), CONVERT(DATETIME, '" & Format(dtEnd.Value, "yyyy-MM-dd") & " 23:59:59', 102), 1, 0)"
        End If
        nonquerySQL(sSQL)
    End Sub

    Private Sub frmAnnouncementAddEdit_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If gMessageID > 0 Then
            Me.Text = "Announcement - Edit"
            Call PopulateForm()
        Else
            Me.Text = "Announcement - Add"
            ' Only add mode sets these defaults; edit mode takes its dates from the row.
            dtStart.Value = Now
            dtEnd.Value = Now.AddDays(7)
        End If
    End Sub

    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Try
            Select Case e.Item.Key
                Case "Save"
                    ' Save 
                    Call SaveData()
                Case "Cancel"

            End Select
            ' Reached for Save and Cancel alike, but skipped if SaveData throws: the form then stays
            ' open and says that nothing was saved.
            Me.Close()
        Catch ex As Exception
            MessageBox.Show("Announcement not saved : " & ex.Message, "Error - Save Announcement", MessageBoxButtons.OK)
        End Try

    End Sub

    Private Sub dtEnd_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtEnd.ValueChanged
        ' This only warns: the past date stays selected and can still be saved. Now includes the
        ' time of day, so picking today can also trigger the message.
        If CDate(dtEnd.Value) < Now Then
            MessageBox.Show("Selected date end, has already passed", "Error - Select Date", MessageBoxButtons.OK)
        End If
    End Sub
End Class
