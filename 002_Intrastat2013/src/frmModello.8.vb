Partial Public Class frmModello
    Inherits System.Windows.Forms.Form

    Private Sub tabModello_SelectedTabChanged(ByVal sender As Object, ByVal e As Janus.Windows.UI.Tab.TabEventArgs) Handles tabModello.SelectedTabChanged

        ' Tab 0 alone calls with 1, 2; every other tab, including 3 and 4, passes the reversed
        ' pair.
        If tabModello.SelectedIndex = 0 Then
            AbilitaControlli(1, 2)
        Else
            AbilitaControlli(2, 1)
        End If

        ' Both commands are reset on each tab change, so leaving tab 3 or 4 disables them again.
        Select Case tabModello.SelectedIndex
            Case 3, 4
                ' Commands are looked up by key, so these strings must match the keys registered
                ' in the command manager.
                uiCommandManagerStandard.Commands("cmdInserisciFT").Enabled = Janus.Windows.UI.InheritableBoolean.True
                uiCommandManagerStandard.Commands("cmdInserisciCliFor").Enabled = Janus.Windows.UI.InheritableBoolean.True
            Case Else
                uiCommandManagerStandard.Commands("cmdInserisciFT").Enabled = Janus.Windows.UI.InheritableBoolean.False
                uiCommandManagerStandard.Commands("cmdInserisciCliFor").Enabled = Janus.Windows.UI.InheritableBoolean.False
        End Select

    End Sub

End Class
