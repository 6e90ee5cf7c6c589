''' <summary>
''' Titles the about box with the product name and fills NameLabel with that name and its version on
''' load.
''' </summary>
Public Class AboutForm

    Private Sub AboutForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "About " & My.Application.Info.ProductName
        NameLabel.Text = My.Application.Info.ProductName & " " & My.Application.Info.Version.ToString
    End Sub

End Class
