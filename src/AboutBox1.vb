'The About box: name, version, copyright and description from the assembly's attributes.
Public Class AboutBox1
    Inherits System.Windows.Forms.Form

    Friend WithEvents LblAbout As New Label
    Friend WithEvents OKButton As New Button

    ''' <summary>
    ''' Layout is set by hand with fixed pixel bounds. The label sits above the OK button inside the
    ''' 380 by 150 client area, and FixedDialog stops the user resizing the box out of that layout.
    ''' </summary>
    Public Sub New()
        Text = "About " & My.Application.Info.ProductName
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterParent
        ClientSize = New Size(380, 150)
        LblAbout.SetBounds(12, 12, 356, 90)
        ' Each attribute value goes on its own line.
        LblAbout.Text = My.Application.Info.ProductName & vbCrLf & "Version " & My.Application.Info.Version.ToString() _
            & vbCrLf & My.Application.Info.Copyright & vbCrLf & My.Application.Info.Description
        OKButton.SetBounds(290, 110, 78, 28)
        OKButton.Text = "OK"
        Controls.Add(LblAbout)
        Controls.Add(OKButton)
    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        Me.Close()
    End Sub
End Class
