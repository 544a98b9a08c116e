''' <summary>
''' Lets the user pick a time-clock action. Each button stores its action label in the shared
''' gKeyBoardResult and closes the form, and Cancel stores an empty string, so the caller reads that
''' variable once the form has closed. On load, the last transaction for gContactID decides which
''' single button to disable.
''' </summary>
Public Class frmActionSelect

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' An empty result is how the caller tells that no action was chosen.
        gKeyBoardResult = ""
        Me.Close()
    End Sub

    Private Sub btnSelectJob_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectJob.Click
        gKeyBoardResult = "Select Job"
        Me.Close()
    End Sub

    Private Sub btnStartShift_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStartShift.Click
        gKeyBoardResult = "Start Shift"
        Me.Close()
    End Sub

    Private Sub btnEndShift_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEndShift.Click
        gKeyBoardResult = "End Shift"
        Me.Close()
    End Sub

    Private Sub btnStartBreak_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStartBreak.Click
        gKeyBoardResult = "Start Break"
        Me.Close()
    End Sub

    Private Sub btnEndBreak_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEndBreak.Click
        gKeyBoardResult = "End Break"
        Me.Close()
    End Sub

    Private Sub frmActionSelect_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            Dim ds As DataSet
            ' gContactID must already hold the current contact before the form loads, since the
            ' query runs during Load.
            ds = GetLastTransaction(gContactID)
            Dim strLastAction As String

            ' Only exactly one row is acted on; with zero or several rows every button keeps its
            ' designer state.
            If ds.Tables(0).Rows.Count = 1 Then
                ' For example, a last action of "Start Break" disables only btnStartBreak; a
                ' description matching no case leaves all buttons unchanged.
                strLastAction = ds.Tables(0).Rows(0)("TransactionTypeDescription")
                Select Case strLastAction
                    Case "Start Shift"

                        btnStartShift.Enabled = False
                        btnEndShift.Enabled = True
                        btnStartBreak.Enabled = True
                        btnEndBreak.Enabled = True

                    Case "End Shift"

                        btnStartShift.Enabled = True
                        btnEndShift.Enabled = False
                        btnStartBreak.Enabled = True
                        btnEndBreak.Enabled = True

                    Case "Start Break"

                        btnStartShift.Enabled = True
                        btnEndShift.Enabled = True
                        btnStartBreak.Enabled = False
                        btnEndBreak.Enabled = True

                    Case "End Break"

                        btnStartShift.Enabled = True
                        btnEndShift.Enabled = True
                        btnStartBreak.Enabled = True
                        btnEndBreak.Enabled = False

                End Select
            End If

            ' Processes pending window messages so the button states are shown at once.
            Windows.Forms.Application.DoEvents()

        Catch ex As Exception

        End Try
    End Sub
End Class
