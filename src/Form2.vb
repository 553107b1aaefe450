Public Class Form2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' ENTER oder TAB übernimmt die gewählte Nummer (OK), ESC bricht ab.
    ''' </summary>
    Protected Overrides Function ProcessDialogKey(ByVal keyData As Keys) As Boolean
        If keyData = Keys.Enter Or keyData = Keys.Tab Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Return True
        End If
        If keyData = Keys.Escape Then
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Return True
        End If
        Return MyBase.ProcessDialogKey(keyData)
    End Function
End Class 'Form2
