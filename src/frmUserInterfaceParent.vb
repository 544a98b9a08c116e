''' <summary>
''' Runs a sign-in and time-recording kiosk as a state machine that hosts one embedded child form at
''' a time inside SplitContainer2.Panel1. When a child closes, ChildFormClosed calls FormAction,
''' which reads gKeyBoardResult and moves frmSelect on through the user credential, action, job
''' number and job action states, saving transactions along the way. ShowForm then builds the child
''' for the new state, so FormAction must always run first. Module-level globals (gKeyBoardResult,
''' gContact, gContactID, gJobNumber, gJobID) carry data between steps, and a timer separately
''' fetches and scrolls a daily message.
''' </summary>
Public Class frmUserInterfaceParent
    ''' <summary>
    ''' Holds the child form last created by ShowForm; each call replaces it.
    ''' </summary>
    Private frm As Form
    Private WithEvents tmrTimer As New Timer

    Private Enum frmType
        Key_Board = 0
        Select_Action = 1
        Select_Job = 2
        Job_Action = 3
    End Enum

    ''' <summary>
    ''' Current state. FormAction writes it and ShowForm reads it to choose which child to build.
    ''' </summary>
    Private frmSelect As frmType
    ''' <summary>
    ''' Incremented once for each child shown.
    ''' </summary>
    Private m_ChildFormNumber As Integer

    ''' <summary>
    ''' Picks the next state from the current state and gKeyBoardResult; it shows no forms itself.
    ''' </summary>
    Private Sub FormAction()
        Select Case frmSelect
            Case frmType.Key_Board
                ' End stops the program once Application.Exit has closed the forms, so no
                ' credential check runs for the shutdown code.
                If gKeyBoardResult = "92270088" Then 'user wants to shutdown
                    Application.Exit()
                    End
                End If
                gContact = CheckUserCredential(gKeyBoardResult)
                ' An unrecognised credential leaves the state at Key_Board, so the numeric
                ' keyboard is shown again.
                If String.IsNullOrEmpty(gContact) Then
                    ToolStripStatusLabel1.Text = ""
                    frmSelect = frmType.Key_Board
                Else
                    ToolStripStatusLabel1.Text = gContact
                    frmSelect = frmType.Select_Action
                End If
            Case frmType.Select_Action
                ' Every shift or break action records a transaction and returns to Key_Board, so
                ' the next entry needs credentials again; an unmatched result also returns there
                ' without saving.
                Select Case gKeyBoardResult
                    Case "Start Shift"
                        frmSelect = frmType.Key_Board
                        SaveTransactionRecord(gContactID, acAction.Start_Shift)
                        ToolStripStatusLabel1.Text = gContact & " - Start Shift - " & Format(Now(), "dd/MM/yyyy HH:mm:ss")
                    Case "End Shift"
                        frmSelect = frmType.Key_Board
                        SaveTransactionRecord(gContactID, acAction.End_Shift)
                        ToolStripStatusLabel1.Text = gContact & " - End Shift - " & Format(Now(), "dd/MM/yyyy HH:mm:ss")
                    Case "Start Break"
                        frmSelect = frmType.Key_Board
                        SaveTransactionRecord(gContactID, acAction.Start_Break)
                        ToolStripStatusLabel1.Text = gContact & " - Start Break - " & Format(Now(), "dd/MM/yyyy HH:mm:ss")
                    Case "End Break"
                        frmSelect = frmType.Key_Board
                        SaveTransactionRecord(gContactID, acAction.End_Break)
                        ToolStripStatusLabel1.Text = gContact & " - End Break - " & Format(Now(), "dd/MM/yyyy HH:mm:ss")
                    Case "Select Job"
                        frmSelect = frmType.Select_Job
                    Case Else
                        frmSelect = frmType.Key_Board
                End Select
            Case frmType.Select_Job
                gJobNumber = gKeyBoardResult
                gJobID = GetJobID(gJobNumber)
                ' A zero ID stays in Select_Job, so the alpha keyboard reappears for another
                ' attempt.
                If gJobID = 0 Then 'If job number is invalid
                    ToolStripStatusLabel1.Text = "Job entered is invalid"
                    frmSelect = frmType.Select_Job
                Else
                    frmSelect = frmType.Job_Action
                End If

            Case frmType.Job_Action
                ' The record ID from SaveTransactionRecord is needed to link the job, so the save
                ' must come before SaveJobTransactionLink.
                Dim lngTransactionRecordID As Long
                Select Case gKeyBoardResult
                    Case "Start Job"
                        lngTransactionRecordID = SaveTransactionRecord(gContactID, acAction.Start_Job)
                        SaveJobTransactionLink(gJobID, lngTransactionRecordID)
                        frmSelect = frmType.Key_Board
                        ToolStripStatusLabel1.Text = gContact & " - Start Job (Job No. " & gJobNumber & ") - " & Format(Now(), "dd/MM/yyyy HH:mm:ss")
                    Case "End Job"
                        lngTransactionRecordID = SaveTransactionRecord(gContactID, acAction.End_Job)
                        SaveJobTransactionLink(gJobID, lngTransactionRecordID)
                        frmSelect = frmType.Key_Board
                        ToolStripStatusLabel1.Text = gContact & " - End Job (Job No. " & gJobNumber & ") - " & Format(Now(), "dd/MM/yyyy HH:mm:ss")
                    ' Any other result goes back to action selection, not the keyboard, so the
                    ' contact stays signed in.
                    Case Else
                        frmSelect = frmType.Select_Action
                End Select
        End Select
    End Sub
    ''' <summary>
    ''' Creates the child for frmSelect and embeds it in the panel at a fixed position for each
    ''' type.
    ''' </summary>
    Private Sub ShowForm()
        Select Case frmSelect
            Case frmType.Key_Board
                frm = New frmNumericKeyBoard()
                ' A form must stop being top-level before it can be given a control as Parent.
                frm.TopLevel = False
                frm.Location = New Point(250, 20)
                frm.Parent = SplitContainer2.Panel1
                m_ChildFormNumber += 1
                ' This handler drives the loop: closing the child runs FormAction and then
                ' ShowForm.
                AddHandler frm.FormClosed, AddressOf ChildFormClosed
                frm.Show()
            Case frmType.Select_Action
                frm = New frmActionSelect()
                frm.TopLevel = False
                frm.Location = New Point(250, 100)
                frm.Parent = SplitContainer2.Panel1
                m_ChildFormNumber += 1
                AddHandler frm.FormClosed, AddressOf ChildFormClosed
                frm.Show()
            Case frmType.Select_Job
                frm = New frmAlphaKeyBoard()
                frm.TopLevel = False
                frm.Location = New Point(70, 100)
                frm.Parent = SplitContainer2.Panel1
                m_ChildFormNumber += 1
                AddHandler frm.FormClosed, AddressOf ChildFormClosed
                frm.Show()
            Case frmType.Job_Action
                frm = New frmJobActionSelect()
                frm.TopLevel = False
                frm.Location = New Point(300, 200)
                frm.Parent = SplitContainer2.Panel1
                m_ChildFormNumber += 1
                AddHandler frm.FormClosed, AddressOf ChildFormClosed
                frm.Show()
        End Select

    End Sub
    ''' <summary>
    ''' Advances the state before ShowForm reads it. DoEvents lets pending messages such as repaints
    ''' run, and the 100 ms sleep pauses before the next child appears.
    ''' </summary>
    Private Sub ChildFormClosed(sender As Object, e As System.EventArgs)
        FormAction()
        System.Windows.Forms.Application.DoEvents()
        System.Threading.Thread.Sleep(100)
        ShowForm()
    End Sub

    Private Sub frmUserInterfaceParent_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim sTitle As String

        ' An empty assembly title falls back to the assembly file name.
        If My.Application.Info.Title <> "" Then
            sTitle = My.Application.Info.Title
        Else
            sTitle = System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
        End If

        Me.Text = String.Format("{0} {1} {2}", sTitle, "  Version : " & Application.ProductVersion, "")
        ToolStripStatusLabel1.Text = ""
        ' Starts at the numeric keyboard. The first tick comes 100 ms after load.
        frmSelect = frmType.Key_Board
        ShowForm()
        tmrTimer.Interval = 100
        tmrTimer.Enabled = True
    End Sub

    Private Sub tmrTimer_Tick(sender As System.Object, e As System.EventArgs) Handles tmrTimer.Tick
        ' Disabled while the scroll runs, because the loop blocks the UI thread and a re-entrant
        ' tick must not start.
        tmrTimer.Enabled = False
        gMessage = GetDailyMessage("")

        If Not String.IsNullOrEmpty(gMessage) Then
            Dim count As Integer = 0
            Dim sb As New Text.StringBuilder(gMessage)
            ' Each pass moves the last character to the front, so after Length passes the text is
            ' back to its start: "abc" becomes "cab", then "bca", then "abc". Refresh is needed
            ' because the loop holds the UI thread, and the scroll blocks for about 20 ms per
            ' character.
            Do
                Dim c As Char = sb(sb.Length - 1)
                sb.Remove(sb.Length - 1, 1)
                sb.Insert(0, c)
                lblMessage.Text = sb.ToString
                lblMessage.Refresh()
                System.Threading.Thread.Sleep(20)
                count += 1
            Loop Until count = sb.Length
        End If
        ' Later checks happen 6 s after each scroll ends.
        tmrTimer.Interval = 6000
        tmrTimer.Enabled = True
    End Sub
End Class
