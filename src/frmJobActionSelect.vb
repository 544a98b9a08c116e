''' <summary>
''' Shows the job actions and returns the chosen one to the caller through gKeyBoardResult.
''' </summary>
Public Class frmJobActionSelect

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' An empty string sends the caller back to the action choice.
        gKeyBoardResult = ""
        Me.Close()
    End Sub

    Private Sub btnStartJob_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStartJob.Click
        gKeyBoardResult = "Start Job"
        Me.Close()
    End Sub

    Private Sub btnEndJob_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEndJob.Click
        gKeyBoardResult = "End Job"
        Me.Close()
    End Sub
End Class
