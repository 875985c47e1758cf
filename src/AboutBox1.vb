''' <summary>
''' Sets the about box's caption, product name and version text from the application's assembly info
''' when it loads.
''' </summary>
Public Class AboutBox1

    Private Sub AboutBox1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "关于 " & My.Application.Info.Title
        LabelProductName.Text = My.Application.Info.Title
        LabelVersion.Text = String.Format("Version {0}", My.Application.Info.Version.ToString)
    End Sub

End Class
