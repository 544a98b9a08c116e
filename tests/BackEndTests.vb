''' <summary>The BackEnd window frmParent, the announcement form and the dialog-driven clock screen.</summary>
Public Class BackEndTests
    Inherits ClockTest

    <Fact>
    Public Sub CancelOnANewAnnouncementClosesWithoutSaving()
        ' These tests start from one announcement, as the counts here and the new ID 2 below rely
        ' on, so a count of 1 after Cancel means nothing was inserted.
        Dim announcement = Open(New frmAnnouncementAddEdit)
        announcement.txtMessage.Text = "Not saved"
        Click(announcement, "Cancel")
        Assert.True(announcement.IsDisposed)
        Assert.Equal(1, Rows("SELECT AnnouncementID FROM tAnnouncements").Count)
    End Sub

    <Fact>
    Public Sub FailedSaveSaysSoAndKeepsTheAnnouncementOpen()
        Dim announcement = Open(New frmAnnouncementAddEdit)
        announcement.txtMessage.Text = "Fire drill"
        Dim message As Form = Nothing
        ' The handler is set up before Save is clicked because the box titled "Error - Save
        ' Announcement" appears during the click; closing it lets the click finish, and message
        ' stays Nothing if no such box was shown.
        WhenShown(Of Form)(Sub(f)
                               message = f
                               f.Close()
                           End Sub, "Error - Save Announcement")
        ' With the table away the insert fails, as it does when the database errors.
        Execute("ALTER TABLE tAnnouncements RENAME TO tAnnouncementsAway")
        Try
            Click(announcement, "Save")
        Finally
            Execute("ALTER TABLE tAnnouncementsAway RENAME TO tAnnouncements")
        End Try
        Assert.NotNull(message)
        Assert.False(announcement.IsDisposed)
    End Sub

    <Fact>
    Public Sub AnnouncementIsAddedThenEditedThroughTheBackEnd()
        Dim backEnd = Open(New frmParent)
        ' ShowAnnouncement opens the form with ShowDialog, which does not return until the form
        ' closes, so the handler that fills it in and saves must be in place before the click.
        WhenShown(Of frmAnnouncementAddEdit)(Sub(f)
                                                 f.txtMessage.Text = "Fire drill"
                                                 Click(f, "Save")
                                             End Sub)
        backEnd.btnAdd.PerformClick()
        Assert.Equal(2, backEnd.dgvAnnouncements.Rows.Count)
        Dim added = Rows("SELECT * FROM tAnnouncements WHERE AnnouncementID = 2")(0)
        Assert.Equal({"Fire drill", "True", "False"}, {added("AnnouncementMessage"), CStr(added("AnnouncementIsActive")), CStr(added("AnnouncementIsComplete"))})
        ' A new announcement runs from midnight today to one second before midnight eight days on,
        ' e.g. added on the 3rd it ends on the 10th at 23:59:59.
        Assert.Equal({Today, Today.AddDays(8).AddSeconds(-1)}, {added("AnnouncementStartDate"), added("AnnouncementEndDate")})

        ' btnEdit does nothing without a current row, so the added announcement's row is made
        ' current first.
        backEnd.dgvAnnouncements.CurrentCell = backEnd.dgvAnnouncements.Rows(1).Cells(0)
        WhenShown(Of frmAnnouncementAddEdit)(Sub(f)
                                                 f.txtMessage.Text = "Fire drill at 11"
                                                 f.chkIsActive.Checked = False
                                                 Click(f, "Save")
                                             End Sub)
        backEnd.btnEdit.PerformClick()
        Dim edited = Rows("SELECT * FROM tAnnouncements WHERE AnnouncementID = 2")(0)
        Assert.Equal({"Fire drill at 11", "False"}, {edited("AnnouncementMessage"), CStr(edited("AnnouncementIsActive"))})

        ' Opening the edit again shows the Is Active box as it was saved.
        backEnd.dgvAnnouncements.CurrentCell = backEnd.dgvAnnouncements.Rows(1).Cells(0)
        ' Starting at True makes the assertion fail unless the handler ran and found the box
        ' unchecked.
        Dim shownActive As Boolean = True
        WhenShown(Of frmAnnouncementAddEdit)(Sub(f)
                                                 shownActive = f.chkIsActive.Checked
                                                 Click(f, "Cancel")
                                             End Sub)
        backEnd.btnEdit.PerformClick()
        Assert.False(shownActive)
    End Sub

    <Fact>
    Public Sub DialogClockScreenSignsInAndSavesAnAction()
        ' The keypad appears while the clock screen is being opened, so the code 1234 is queued
        ' before Open; the label then shows the name this code signs in.
        WhenShown(Of frmNumericKeyBoard)(Sub(f) KeyIn(f, "1234"))
        Dim clock = Open(New frmUserInterface)
        Assert.Equal("Smith, Anna", clock.lblMsg.Text)

        WhenShown(Of frmActionSelect)(Sub(f) Click(f, "Start Break"))
        Pump(Function() clock.lblMsg.Text <> "Smith, Anna")
        Assert.StartsWith("Smith, Anna - Start Break - ", clock.lblMsg.Text)
        Assert.Equal(1, Rows("SELECT TransactionID FROM tTransactions WHERE TransactionTypeID = 3 AND ContactID = 1").Count)
    End Sub
End Class
