Public Class frmAbout

    Private Sub frmAbout_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Titolo, versione e copyright dalle informazioni dell'assembly, come in frmStart.
        If My.Application.Info.Title <> "" Then
            ApplicationTitle.Text = My.Application.Info.Title
        Else
            ' With no title set, the assembly name goes through GetFileNameWithoutExtension, which
            ' drops any text after its last dot.
            ApplicationTitle.Text = System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
        End If
        Me.Text = "Informazioni su " & ApplicationTitle.Text

        Version.Text = "Versione " & My.Application.Info.Version.ToString
        Copyright.Text = My.Application.Info.Copyright
    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        Me.Close()
    End Sub

End Class
