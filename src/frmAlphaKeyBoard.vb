''' <summary>
''' Keyboard for the job number: letters and digits, handed back through gKeyBoardResult on Enter
''' like the numeric keypad.
''' </summary>
Public Class frmAlphaKeyBoard

    Protected Overrides ReadOnly Property KeyCharacters As String
        Get
            Return "ABCDEFGHIJKLMNOPQRSTUVWXYZ0123456789"
        End Get
    End Property

    Protected Overrides ReadOnly Property KeySize As Size
        Get
            Return New Size(44, 44)
        End Get
    End Property
End Class
