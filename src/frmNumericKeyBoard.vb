''' <summary>
''' Keypad for the staff code. Enter hands back what was keyed through gKeyBoardResult, "" when
''' nothing was keyed, which the callers treat as not accepted.
''' </summary>
Public Class frmNumericKeyBoard

    ''' <summary>The keys laid out in pnlKeys, in order.</summary>
    Protected Overridable ReadOnly Property KeyCharacters As String
        Get
            Return "1234567890"
        End Get
    End Property

    Protected Overridable ReadOnly Property KeySize As Size
        Get
            Return New Size(90, 56)
        End Get
    End Property

    Private Sub Key_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        txtDisplay.Text &= CType(sender, Button).Text
    End Sub

    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        txtDisplay.Text = ""
    End Sub

    Private Sub btnEnter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnter.Click
        gKeyBoardResult = txtDisplay.Text
        Me.Close()
    End Sub

    Private Sub frmNumericKeyBoard_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        For Each c As Char In KeyCharacters
            Dim btnKey As New Button With {.Text = c, .Size = KeySize, .Font = btnEnter.Font, .UseVisualStyleBackColor = True}
            AddHandler btnKey.Click, AddressOf Key_Click
            pnlKeys.Controls.Add(btnKey)
        Next
    End Sub
End Class
