''' <summary>
''' BackEnd main window: lists the announcements, opens frmAnnouncementAddEdit to add or edit one,
''' and opens the dialog-driven clock screen frmUserInterface.
''' </summary>
Public Class frmParent

    ''' <summary>
    ''' A database that does not answer leaves the list empty, as the other lookups behave.
    ''' </summary>
    Private Sub LoadAnnouncements()
        Try
            dgvAnnouncements.DataSource = returnSQLDataset("SELECT AnnouncementID, AnnouncementMessage, AnnouncementStartDate, " _
                & "AnnouncementEndDate, AnnouncementIsActive FROM tAnnouncements", "tAnnouncements").Tables(0)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' gMessageID tells frmAnnouncementAddEdit which announcement to edit, 0 to add one.
    ''' </summary>
    Private Sub ShowAnnouncement(ByVal lngMessageID As Long)
        gMessageID = lngMessageID
        Dim frm As New frmAnnouncementAddEdit
        frm.ShowDialog(Me)
        frm.Dispose()
        LoadAnnouncements()
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        ShowAnnouncement(0)
    End Sub

    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        If dgvAnnouncements.CurrentRow IsNot Nothing Then
            ShowAnnouncement(dgvAnnouncements.CurrentRow.Cells("AnnouncementID").Value)
        End If
    End Sub

    Private Sub btnUserInterface_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUserInterface.Click
        Dim frm As New frmUserInterface
        frm.Show()
    End Sub

    Private Sub frmParent_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim sTitle As String

        If My.Application.Info.Title <> "" Then
            sTitle = My.Application.Info.Title
        Else
            sTitle = System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
        End If

        Me.Text = String.Format("{0} {1} {2}", sTitle, "  Version : " & Application.ProductVersion, "")
        LoadAnnouncements()
    End Sub
End Class
