''' <summary>The Operator kiosk, frmUserInterfaceParent, and the forms it shows in its left panel.</summary>
Public Class KioskTests
    Inherits ClockTest

    ''' <summary>
    ''' Child uses Single over the panel's undisposed forms, so this throws unless the kiosk opens
    ''' with exactly one numeric keypad in its left panel.
    ''' </summary>
    Private Function SignIn(ByVal code As String) As frmUserInterfaceParent
        Dim kiosk = Open(New frmUserInterfaceParent)
        KeyIn(Child(Of frmNumericKeyBoard)(kiosk), code)
        Return kiosk
    End Function

    <Fact>
    Public Sub NumericKeyBoardHandsBackWhatWasKeyed()
        Dim keyboard = Open(New frmNumericKeyBoard)
        ' The "1" keyed before Clear is missing from the result, so Clear throws away earlier
        ' keys. Enter hands back the keys and disposes the keyboard.
        Click(keyboard, "1")
        Click(keyboard, "Clear")
        KeyIn(keyboard, "9270")
        Assert.Equal("9270", gKeyBoardResult)
        Assert.True(keyboard.IsDisposed)
    End Sub

    <Fact>
    Public Sub AlphaKeyBoardHandsBackLettersAndDigits()
        ' Letters and digits are clicked by their one-character button text on pnlKeys, the same
        ' way as on the numeric keypad.
        KeyIn(Open(New frmAlphaKeyBoard), "J100")
        Assert.Equal("J100", gKeyBoardResult)
    End Sub

    <Fact>
    Public Sub JobActionSelectHandsBackTheChoiceOrNothingOnCancel()
        Click(Open(New frmJobActionSelect), "End Job")
        Assert.Equal("End Job", gKeyBoardResult)
        ' The result is "" after the earlier "End Job", so Cancel clears the shared result rather
        ' than leaving the last choice in place.
        Click(Open(New frmJobActionSelect), "Cancel")
        Assert.Equal("", gKeyBoardResult)
    End Sub

    <Fact>
    Public Sub StartUpSeedsEachActionTypeOnce()
        ' The base constructor has already seeded these rows. Getting six distinct descriptions
        ' after a second call shows that seeding adds no duplicates.
        InsertProgramRequiredLookupData()
        Assert.Equal({"End Break", "End Job", "End Shift", "Start Break", "Start Job", "Start Shift"},
                     Rows("SELECT TransactionTypeDescription FROM tTransactionTypes ORDER BY TransactionTypeDescription").Cast(Of DataRow).Select(Function(r) CStr(r(0))))
    End Sub

    <Fact>
    Public Sub UnknownCodeBringsBackTheKeypadAndKnownCodeTheActions()
        ' Code 9999 leaves the status label empty and brings back a single keypad. Child would
        ' throw if there were none.
        Dim kiosk = SignIn("9999")
        Assert.Equal("", kiosk.ToolStripStatusLabel1.Text)
        KeyIn(Child(Of frmNumericKeyBoard)(kiosk), "1234")
        Assert.Equal("Smith, Anna", kiosk.ToolStripStatusLabel1.Text)
        Assert.NotNull(Child(Of frmActionSelect)(kiosk))
    End Sub

    <Theory>
    <InlineData("Start Shift")>
    <InlineData("End Shift")>
    <InlineData("Start Break")>
    <InlineData("End Break")>
    Public Sub ClockActionIsSavedAndItsButtonDisabledAtTheNextSignIn(ByVal action As String)
        Dim kiosk = SignIn("1234")
        Click(Child(Of frmActionSelect)(kiosk), action)
        Assert.StartsWith("Smith, Anna - " & action & " - ", kiosk.ToolStripStatusLabel1.Text)
        ' Single requires exactly one transaction for contact 1, so one click writes one row.
        Assert.Equal(action, Rows("SELECT TransactionTypeDescription FROM tTransactions INNER JOIN tTransactionTypes " _
            & "ON tTransactions.TransactionTypeID = tTransactionTypes.TransactionTypeID WHERE ContactID = 1").Cast(Of DataRow).Single()(0))

        KeyIn(Child(Of frmNumericKeyBoard)(kiosk), "1234")
        Dim actions = Child(Of frmActionSelect)(kiosk)
        ' Signing in again, only the button of the saved action is disabled among the four clock
        ' actions.
        Assert.Equal({action}, {"Start Shift", "End Shift", "Start Break", "End Break"}.Where(Function(a) Not Find(actions, a).Enabled))
    End Sub

    <Theory>
    <InlineData("Start Job")>
    <InlineData("End Job")>
    Public Sub JobActionIsSavedAndLinkedToTheKnownJob(ByVal action As String)
        Dim kiosk = SignIn("1234")
        Click(Child(Of frmActionSelect)(kiosk), "Select Job")
        ' "X9" is rejected with a status message, and a fresh alpha keyboard replaces the old one.
        KeyIn(Child(Of frmAlphaKeyBoard)(kiosk), "X9")
        Assert.Equal("Job entered is invalid", kiosk.ToolStripStatusLabel1.Text)
        KeyIn(Child(Of frmAlphaKeyBoard)(kiosk), "J100")
        Click(Child(Of frmJobActionSelect)(kiosk), action)

        Assert.StartsWith("Smith, Anna - " & action & " (Job No. J100) - ", kiosk.ToolStripStatusLabel1.Text)
        Dim link = Rows("SELECT TransactionTypeDescription, JobID FROM tlnkJobTransactions INNER JOIN tTransactions " _
            & "ON tlnkJobTransactions.TransactionID = tTransactions.TransactionID INNER JOIN tTransactionTypes " _
            & "ON tTransactions.TransactionTypeID = tTransactionTypes.TransactionTypeID").Cast(Of DataRow).Single()
        ' J100 is saved with JobID 1. The link row joins back to the chosen action.
        Assert.Equal({action, "1"}, {CStr(link(0)), CStr(link(1))})
        ' After a job action the kiosk returns to the sign-in keypad.
        Assert.NotNull(Child(Of frmNumericKeyBoard)(kiosk))
    End Sub

    <Fact>
    Public Sub CancelOnTheJobActionGoesBackToTheActions()
        Dim kiosk = SignIn("1234")
        Click(Child(Of frmActionSelect)(kiosk), "Select Job")
        KeyIn(Child(Of frmAlphaKeyBoard)(kiosk), "J100")
        Click(Child(Of frmJobActionSelect)(kiosk), "Cancel")
        Assert.NotNull(Child(Of frmActionSelect)(kiosk))
        ' Cancelling after picking a job writes no transaction at all.
        Assert.Empty(Rows("SELECT TransactionID FROM tTransactions"))
    End Sub

    <Fact>
    Public Sub TickerShowsTodaysAnnouncement()
        Dim kiosk = Open(New frmUserInterfaceParent)
        ' The ticker is filled by a form timer, so events are pumped until the label has text, for
        ' at most ten seconds.
        Pump(Function() kiosk.lblMessage.Text <> "")
        Assert.Equal(Welcome, kiosk.lblMessage.Text)
    End Sub
End Class
