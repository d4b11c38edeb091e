''' <summary>
''' Sends a selection in any of fourteen list controls to one shared routine, TrouverVerbeG1,
''' passing the chosen item's text. Each handler is bound to one control's SelectedIndexChanged
''' event through its Handles clause. No state is kept between calls, so the shared routine gets
''' only the string and never learns which list it came from.
''' </summary>
Public Class PremierGroupeAutres2

    Private Sub ListeVerbesA_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListeVerbesA.SelectedIndexChanged
        ' SelectedItem is turned into a string with ToString, so TrouverVerbeG1 sees only that
        ' text; choosing the same text in two different lists produces the same call.
        Call TrouverVerbeG1(ListeVerbesA.SelectedItem.ToString)
    End Sub

    Private Sub ListeVerbesB_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListeVerbesB.SelectedIndexChanged
        Call TrouverVerbeG1(ListeVerbesB.SelectedItem.ToString)
    End Sub

    Private Sub ListeVerbesC_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListeVerbesC.SelectedIndexChanged
        Call TrouverVerbeG1(ListeVerbesC.SelectedItem.ToString)
    End Sub

    ''' <summary>
    ''' The method is named ListeVerbeD while the control is ListeVerbesD; only the Handles clause
    ''' binds the event, so renaming the method changes nothing, but renaming the control means
    ''' updating this clause.
    ''' </summary>
    Private Sub ListeVerbeD_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListeVerbesD.SelectedIndexChanged
        Call TrouverVerbeG1(ListeVerbesD.SelectedItem.ToString)
    End Sub

    Private Sub ListeVerbesE_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListeVerbesE.SelectedIndexChanged
        Call TrouverVerbeG1(ListeVerbesE.SelectedItem.ToString)
    End Sub


    ''' <summary>
    ''' SelectedIndexChanged also fires when SelectedIndex is set from code, not only by a click, so
    ''' code that changes the selection here triggers the same call.
    ''' </summary>
    Private Sub ListeVerbesFG_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListeVerbesFG.SelectedIndexChanged
        Call TrouverVerbeG1(ListeVerbesFG.SelectedItem.ToString)
    End Sub

    Private Sub ListeVerbesHI_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListeVerbesHI.SelectedIndexChanged
        Call TrouverVerbeG1(ListeVerbesHI.SelectedItem.ToString)
    End Sub

    Private Sub ListeVerbesJL_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListeVerbesJL.SelectedIndexChanged
        Call TrouverVerbeG1(ListeVerbesJL.SelectedItem.ToString)
    End Sub


    Private Sub ListeVerbesMO_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListeVerbesMO.SelectedIndexChanged
        Call TrouverVerbeG1(ListeVerbesMO.SelectedItem.ToString)
    End Sub

    Private Sub ListeVerbesP_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListeVerbesP.SelectedIndexChanged
        Call TrouverVerbeG1(ListeVerbesP.SelectedItem.ToString)
    End Sub


    Private Sub ListeVerbesR_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListeVerbesR.SelectedIndexChanged
        Call TrouverVerbeG1(ListeVerbesR.SelectedItem.ToString)
    End Sub

    Private Sub ListeVerbesS_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListeVerbesS.SelectedIndexChanged
        Call TrouverVerbeG1(ListeVerbesS.SelectedItem.ToString)
    End Sub


    Private Sub ListeVerbesTU_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListeVerbesTU.SelectedIndexChanged
        Call TrouverVerbeG1(ListeVerbesTU.SelectedItem.ToString)
    End Sub

    Private Sub ListeVerbesV_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListeVerbesV.SelectedIndexChanged
        ' A new list needs its own handler of this same form with its own Handles clause; without
        ' one, selections in that list reach no code.
        Call TrouverVerbeG1(ListeVerbesV.SelectedItem.ToString)
    End Sub
End Class
