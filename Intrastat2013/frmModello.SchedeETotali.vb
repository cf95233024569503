' Keeps the frmModello window in step with what the user is looking at. Changing tab first calls
' AbilitaControlli with an enable pair, then sets the two insert commands on
' uiCommandManagerStandard. Each section's count and amount label forwards its text through
' TextChanged handlers into the matching cover label. The cover therefore never reads the section
' labels itself.
Partial Public Class frmModello
    Inherits System.Windows.Forms.Form

    Private Sub tabModello_SelectedTabChanged(ByVal sender As Object, ByVal e As Janus.Windows.UI.Tab.TabEventArgs) Handles tabModello.SelectedTabChanged

        ' Tab 0 alone enables the cover and disables the row commands; every other tab, including 3
        ' and 4, passes the reversed pair.
        If tabModello.SelectedIndex = 0 Then
            AbilitaControlli(Janus.Windows.UI.InheritableBoolean.True, Janus.Windows.UI.InheritableBoolean.False)
        Else
            AbilitaControlli(Janus.Windows.UI.InheritableBoolean.False, Janus.Windows.UI.InheritableBoolean.True)
        End If

        ' This runs after AbilitaControlli, so whatever that call did to cmdInserisciFT and
        ' cmdInserisciCliFor, the values set here are the ones left after a tab change.
        Select Case tabModello.SelectedIndex
            ' Both insert commands are on only for tabs 3 and 4. For example, leaving tab 4 for
            ' tab 1 switches both off again.
            Case 3, 4
                uiCommandManagerStandard.Commands("cmdInserisciFT").Enabled = Janus.Windows.UI.InheritableBoolean.True
                uiCommandManagerStandard.Commands("cmdInserisciCliFor").Enabled = Janus.Windows.UI.InheritableBoolean.True
            Case Else
                uiCommandManagerStandard.Commands("cmdInserisciFT").Enabled = Janus.Windows.UI.InheritableBoolean.False
                uiCommandManagerStandard.Commands("cmdInserisciCliFor").Enabled = Janus.Windows.UI.InheritableBoolean.False
        End Select

    End Sub

    ' Each section's row count and amount, written by CalcolaTotali, are carried to the cover's
    ' labels lblRighe n and lblTot n, from which Salva stores NRIGHE n and AMMONTARERIGHE n.
    Private Sub lblBisNR_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblBisNR.TextChanged
        ' The text is copied as it is, with no parsing. The cover therefore shows exactly the
        ' format the section label holds.
        lblRighe1.Text = lblBisNR.Text
    End Sub

    Private Sub lblBisAmmontare_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblBisAmmontare.TextChanged
        lblTot1.Text = lblBisAmmontare.Text
    End Sub

    Private Sub lblTerNR_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblTerNR.TextChanged
        lblRighe2.Text = lblTerNR.Text
    End Sub

    Private Sub lblTerAmmontare_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblTerAmmontare.TextChanged
        lblTot2.Text = lblTerAmmontare.Text
    End Sub

    Private Sub lblQuaterNR_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblQuaterNR.TextChanged
        lblRighe3.Text = lblQuaterNR.Text
    End Sub

    Private Sub lblQuaterAmmontare_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblQuaterAmmontare.TextChanged
        lblTot3.Text = lblQuaterAmmontare.Text
    End Sub

    Private Sub lblQuinquiesNR_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblQuinquiesNR.TextChanged
        lblRighe4.Text = lblQuinquiesNR.Text
    End Sub

    Private Sub lblQuinquiesAmmontare_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblQuinquiesAmmontare.TextChanged
        ' The pairs map in order: Bis, Ter, Quater and Quinquies feed cover indexes 1 through 4. A
        ' new section would need its own pair of handlers.
        lblTot4.Text = lblQuinquiesAmmontare.Text
    End Sub

End Class
