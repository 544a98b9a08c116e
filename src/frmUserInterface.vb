' Runs a repeating cycle of modal dialogs: a numeric keypad to identify the user, an action menu,
' a job-number keypad and a job action menu. The load handler starts the cycle in the keypad
' state. After that, each timer tick calls ShowForm, which shows the dialog for the current state.
' It records shift, break or job transactions, picks the next state and re-enables the timer. Data
' passes from step to step through shared globals such as gKeyBoardResult, gContact, gContactID,
' gJobNumber and gJobID.
Imports System.Data.SqlClient
Public Class frmUserInterface
#Region "Declarations"
    ''' <summary>
    ''' Each state creates a new dialog here, and ShowForm disposes it before returning, so a dialog
    ''' is never reused across ticks.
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
    ''' ShowForm reads this state first and sets the next one before it returns. The load handler
    ''' starts it at Key_Board.
    ''' </summary>
    Private frmSelect As frmType
#End Region

#Region "Methods"
    ''' <summary>
    ''' Shows one dialog for the current state, records any action, picks the next state, then
    ''' disposes the dialog and re-arms the timer. Every dialog hands back its choice through
    ''' gKeyBoardResult, so read it straight after ShowDialog.
    ''' </summary>
    Private Sub ShowForm()

        Select Case frmSelect
            Case frmType.Key_Board
                frm = New frmNumericKeyBoard
                frm.ShowDialog()

                ' End stops the program once Application.Exit has closed the forms, so no
                ' credential check runs and no timer is re-armed for the shutdown code.
                If gKeyBoardResult = "92270088" Then
                    Application.Exit()
                    End
                End If

                ' An empty result from CheckUserCredential means the entry matched no user, so the
                ' message is cleared and the keypad is shown again.
                gContact = CheckUserCredential(gKeyBoardResult)
                If String.IsNullOrEmpty(gContact) Then
                    Me.lblMsg.Text = ""
                    frmSelect = frmType.Key_Board
                Else
                    Me.lblMsg.Text = gContact
                    frmSelect = frmType.Select_Action
                End If

            Case frmType.Select_Action
                frm = New frmActionSelect
                frm.ShowDialog()
                ' Shift and break actions write one transaction and go back to the keypad, so the
                ' next action needs a fresh identification. An unrecognised result also lands on
                ' the keypad.
                Select Case gKeyBoardResult
                    Case "Start Shift"
                        frmSelect = frmType.Key_Board
                        SaveTransactionRecord(gContactID, acAction.Start_Shift)
                        Me.lblMsg.Text = gContact & " - Start Shift - " & Format$(Now, "dd/MM/yyyy HH:mm:ss")

                    Case "End Shift"
                        frmSelect = frmType.Key_Board
                        SaveTransactionRecord(gContactID, acAction.End_Shift)
                        Me.lblMsg.Text = gContact & " - End Shift - " & Format$(Now, "dd/MM/yyyy HH:mm:ss")

                    Case "Start Break"
                        frmSelect = frmType.Key_Board
                        SaveTransactionRecord(gContactID, acAction.Start_Break)
                        Me.lblMsg.Text = gContact & " - Start Break - " & Format$(Now, "dd/MM/yyyy HH:mm:ss")

                    Case "End Break"
                        frmSelect = frmType.Key_Board
                        SaveTransactionRecord(gContactID, acAction.End_Break)
                        Me.lblMsg.Text = gContact & " - End Break - " & Format$(Now, "dd/MM/yyyy HH:mm:ss")

                    Case "Select Job"
                        frmSelect = frmType.Select_Job

                    Case Else
                        frmSelect = frmType.Key_Board
                End Select

            Case frmType.Select_Job
                frm = New frmAlphaKeyBoard
                frm.ShowDialog()
                gJobNumber = gKeyBoardResult
                gJobID = GetJobID(gJobNumber)
                ' A job ID of 0 means the number was not found. The state stays Select_Job, so the
                ' job keypad reappears until a valid number is entered.
                If gJobID = 0 Then
                    Me.lblMsg.Text = "Job entered is invalid"
                    frmSelect = frmType.Select_Job
                Else
                    frmSelect = frmType.Job_Action
                End If

            Case frmType.Job_Action
                frm = New frmJobActionSelect
                frm.ShowDialog()
                Dim lngTrnRecID As Long
                Select Case gKeyBoardResult
                    Case "Start Job"
                        ' The ID returned for the new transaction ties it to the job. If it
                        ' returns 57, the link saved is (gJobID, 57).
                        lngTrnRecID = SaveTransactionRecord(gContactID, acAction.Start_Job)
                        SaveJobTransactionLink(gJobID, lngTrnRecID)
                        frmSelect = frmType.Key_Board
                        Me.lblMsg.Text = gContact & " - Start Job (Job No. " & gJobNumber & ") - " & Format$(Now, "dd/MM/yyyy HH:mm:ss")

                    Case "End Job"
                        lngTrnRecID = SaveTransactionRecord(gContactID, acAction.End_Job)
                        SaveJobTransactionLink(gJobID, lngTrnRecID)
                        frmSelect = frmType.Key_Board
                        Me.lblMsg.Text = gContact & " - End Job (Job No. " & gJobNumber & ") - " & Format$(Now, "dd/MM/yyyy HH:mm:ss")

                    ' Any other choice returns to the action menu instead of the keypad, so the
                    ' user does not have to enter credentials again.
                    Case Else
                        frmSelect = frmType.Select_Action
                End Select

        End Select
        ' Each of the four states assigns frm, so there is always a dialog to dispose here.
        frm.Dispose()
        SetTimer()
    End Sub

    ''' <summary>
    ''' Waits 200 ms after the dialog closes before the next tick reopens the cycle.
    ''' </summary>
    Private Sub SetTimer()
        Me.tmrTimer.Enabled = True
        Me.tmrTimer.Interval = 200
    End Sub

#End Region

    ''' <summary>
    ''' Shows the first dialog directly instead of waiting for a tick. lblAnnouncement is set only
    ''' after that first ShowForm call returns.
    ''' </summary>
    Private Sub frmUserInterface_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Set the title of the form.
        Dim applicationTitle As String
        If My.Application.Info.Title <> "" Then
            applicationTitle = My.Application.Info.Title
        Else
            applicationTitle = System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
        End If
        Me.Text = String.Format("{0} {1} {2}", applicationTitle, "  Version : " & Application.ProductVersion, "")

        'Initialise variables
        lblMsg.Text = ""
        frmSelect = frmType.Key_Board

        ShowForm()
        lblAnnouncement.Text = "dafa"
    End Sub

    Private Sub tmrTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrTimer.Tick
        ' Disabling first stops further ticks, which still fire while a modal dialog is open, from
        ' opening a second dialog. ShowForm re-enables the timer when it finishes.
        Me.tmrTimer.Enabled = False
        ShowForm()
    End Sub
End Class
