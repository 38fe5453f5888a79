'Shown at every start while the copy is unregistered. It only tells the player so: no key
'exists, and nothing here registers the copy.
Public Class Register
    Inherits System.Windows.Forms.Form

    Friend WithEvents LblUnregistered As New Label
    Friend WithEvents CmdOK As New Button

    Public Sub New()
        Text = "Contract RummyII - Unregistered copy"
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterParent
        ClientSize = New Size(360, 130)
        LblUnregistered.SetBounds(12, 12, 336, 60)
        LblUnregistered.Text = "This copy of Contract RummyII is unregistered."
        CmdOK.SetBounds(270, 90, 78, 28)
        CmdOK.Text = "OK"
        CmdOK.DialogResult = DialogResult.OK
        AcceptButton = CmdOK
        Controls.Add(LblUnregistered)
        Controls.Add(CmdOK)
    End Sub

    'Once closed, the dialog lets go of the Table that owns it: under Mono the finalizer of a
    'dialog that still names its owner lays the Table out again from the finalizer thread.
    Protected Overrides Sub OnFormClosed(ByVal e As FormClosedEventArgs)
        MyBase.OnFormClosed(e)
        Owner = Nothing
    End Sub
End Class
