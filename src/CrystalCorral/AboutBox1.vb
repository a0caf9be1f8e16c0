Namespace CrystalCorral
''' <summary>
''' About box of the report viewer (Form1): the product name and version, and OK to close it.
''' </summary>
Public Class AboutBox1
    Inherits System.Windows.Forms.Form

    Friend WithEvents LabelProductName As New Label With {.Dock = DockStyle.Top}
    Friend WithEvents LabelVersion As New Label With {.Dock = DockStyle.Top}
    Friend WithEvents OKButton As New Button With {.Text = "OK", .Dock = DockStyle.Bottom}

    Public Sub New()
        Controls.AddRange({LabelVersion, LabelProductName, OKButton})
        AcceptButton = OKButton
        ClientSize = New Size(280, 80)
        Text = "About " & My.Application.Info.ProductName
        LabelProductName.Text = My.Application.Info.ProductName
        LabelVersion.Text = String.Format("Version {0}", My.Application.Info.Version.ToString)
    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        Close()
    End Sub

End Class
End Namespace
