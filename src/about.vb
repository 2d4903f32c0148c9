''' <summary>
''' Fills lblName on load with the application title, a "v" and the first two parts of the version.
''' </summary>
Public Class about

    Private Sub about_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        lblName.Text = String.Format("{0} v{1}", My.Application.Info.Title, My.Application.Info.Version.ToString(2))
    End Sub

End Class
