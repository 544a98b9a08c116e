''' <summary>The lookups in mdlGeneralMethods that the clock jobs rest on.</summary>
Public Class RuleTests
    Inherits ClockTest

    <Fact>
    Public Sub CredentialNeedsExactlyOneActiveContactWithTheCode()
        Assert.Equal("Smith, Anna", CheckUserCredential("1234"))
        ' Code 1234 resolves to contact 1. The check for 5678 still leaves gContactID at 1, so a
        ' failed check does not change it.
        Assert.Equal(1, gContactID)
        Assert.Equal("", CheckUserCredential("4321"))
        Assert.Equal("", CheckUserCredential("0000"))
        Assert.Equal("", CheckUserCredential(""))
        Execute("INSERT INTO xContacts (ContactFirstName, ContactLastName, ContactCode, ContactIsActive) VALUES (@p0, @p1, @p2, 1)", "Ann", "Twin", "5678")
        ' Code 5678 is now held by the inserted active contact, and the lookup returns "".
        Assert.Equal("", CheckUserCredential("5678"))
        Assert.Equal(1, gContactID)
    End Sub

    Private Sub AddTransaction(ByVal action As String, ByVal moment As Date)
        ' INSERT…SELECT finds the type ID from its description, so an unknown description inserts
        ' nothing. The moment fills both the date-time and the date column.
        Execute("INSERT INTO tTransactions (ContactID, TransactionDateTime, TransactionTypeID, TransactionIsActive, TransactionDate, " _
            & "TransactionComment, TransactionIsImported) SELECT 1, @p0, TransactionTypeID, 1, @p0, 'Valid', 0 " _
            & "FROM tTransactionTypes WHERE TransactionTypeDescription = @p1", moment, action)
    End Sub

    <Fact>
    Public Sub LastTransactionLooksBackToYesterdaysDayStartAndSkipsJobs()
        AddTransaction("Start Shift", Today.AddDays(-1).AddHours(6))
        ' A Start Shift at exactly yesterday 06:00:00 is not returned.
        Assert.Empty(GetLastTransaction(1).Tables(0).Rows)

        AddTransaction("Start Break", Today.AddDays(-1).AddHours(6).AddSeconds(1))
        AddTransaction("Start Job", Now.AddMinutes(-1))
        AddTransaction("End Job", Now.AddMinutes(-1))
        ' The Start Break one second later is returned. The two newer job rows are skipped, so the
        ' break is the single row.
        Assert.Equal("Start Break", GetLastTransaction(1).Tables(0).Rows.Cast(Of DataRow).Single()("TransactionTypeDescription"))
    End Sub

    <Fact>
    Public Sub DailyMessageStepsThroughTodaysActiveAnnouncementsAndWrapsRound()
        Dim sql = "INSERT INTO tAnnouncements (AnnouncementMessage, AnnouncementStartDate, AnnouncementEndDate, AnnouncementIsActive, " _
            & "AnnouncementIsComplete) VALUES (@p0, @p1, @p2, @p3, 0)"
        Execute(sql, "Inactive", Today, Today.AddDays(1), 0)
        Execute(sql, "Second", Today.AddHours(23), Today.AddDays(1), 1)
        Execute(sql, "Expired", Today.AddDays(-2), Today, 1)
        ' "Inactive" and "Expired" (which ends at today's midnight) are skipped. "Second" starts
        ' at 23:00 today and still counts. Calls follow on from gMessageID, which the constructor
        ' resets, so the third call wraps back to the start.
        Assert.Equal({Welcome, "Second", Welcome}, {GetDailyMessage(""), GetDailyMessage(""), GetDailyMessage("")})
    End Sub
End Class
