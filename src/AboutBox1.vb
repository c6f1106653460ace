Public NotInheritable Class AboutBox1

    Private Sub AboutBox1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Everything shown comes from the assembly's attributes, set in xml2kml.vbproj.
        With My.Application.Info
            Me.Text = "About " + .Title
            Me.lblTitle.Text = .Title
            Me.lblVersion.Text = "Version " + .Version.ToString
            Me.lblCopyright.Text = .Copyright
            Me.txtDescription.Text = .Description
        End With
    End Sub

End Class
