Option Strict Off
Option Explicit On

''' <summary>
''' A form that the user dismisses with its OK button.
''' </summary>
Friend Class TipForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Clicking OK runs Close, which raises the form's closing events before it goes.
    ''' </summary>
    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        Me.Close()
    End Sub

End Class
