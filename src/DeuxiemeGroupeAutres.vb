''' <summary>
''' Routes selections from the lettered verb list boxes on this form to one lookup. Each handler is
''' bound to its box by a Handles clause, reads the selected item's text and passes it to
''' TrouverVerbeG2, so every box behaves the same and the boxes share no state here.
''' </summary>
Public Class DeuxiemeGroupeAutres

    ''' <summary>
    ''' Runs whenever the box's selected index changes. It assumes an item is selected: after a
    ''' cleared selection, SelectedItem is Nothing and the ToString call would throw before
    ''' TrouverVerbeG2 runs.
    ''' </summary>
    Private Sub ListeVerbesA_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListeVerbesA.SelectedIndexChanged
        TrouverVerbeG2(ListeVerbesA.SelectedItem.ToString)
    End Sub

    Private Sub ListeVerbesB_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListeVerbesB.SelectedIndexChanged
        TrouverVerbeG2(ListeVerbesB.SelectedItem.ToString)
    End Sub

    Private Sub ListeVerbesC_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListeVerbesC.SelectedIndexChanged
        TrouverVerbeG2(ListeVerbesC.SelectedItem.ToString)
    End Sub

    ''' <summary>
    ''' The Handles clause, not the method name, ties this handler to ListeVerbesD, so the method's
    ''' spelling has no effect on the wiring.
    ''' </summary>
    Private Sub ListeVerbeD_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListeVerbesD.SelectedIndexChanged
        TrouverVerbeG2(ListeVerbesD.SelectedItem.ToString)
    End Sub

    Private Sub ListeVerbesE_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListeVerbesE.SelectedIndexChanged
        TrouverVerbeG2(ListeVerbesE.SelectedItem.ToString)
    End Sub

    Private Sub ListeVerbesF_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListeVerbesF.SelectedIndexChanged
        TrouverVerbeG2(ListeVerbesF.SelectedItem.ToString)
    End Sub

    Private Sub ListeVerbesG_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListeVerbesG.SelectedIndexChanged
        TrouverVerbeG2(ListeVerbesG.SelectedItem.ToString)
    End Sub

    ''' <summary>
    ''' The boxes jump from G to M. Adding a box needs its own handler like these, because nothing
    ''' else shown routes its selection to TrouverVerbeG2.
    ''' </summary>
    Private Sub ListeVerbesM_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListeVerbesM.SelectedIndexChanged
        TrouverVerbeG2(ListeVerbesM.SelectedItem.ToString)
    End Sub

    Private Sub ListeVerbesN_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListeVerbesN.SelectedIndexChanged
        TrouverVerbeG2(ListeVerbesN.SelectedItem.ToString)
    End Sub

    Private Sub ListeVerbesO_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListeVerbesO.SelectedIndexChanged
        TrouverVerbeG2(ListeVerbesO.SelectedItem.ToString)
    End Sub

    Private Sub ListeVerbesP_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListeVerbesP.SelectedIndexChanged
        TrouverVerbeG2(ListeVerbesP.SelectedItem.ToString)
    End Sub
    ''' <summary>
    ''' Same pattern for the R box: the item's text, not its index, is what reaches the lookup.
    ''' </summary>
    Private Sub ListeVerbesR_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListeVerbesR.SelectedIndexChanged
        TrouverVerbeG2(ListeVerbesR.SelectedItem.ToString)
    End Sub

    Private Sub ListeVerbesS_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListeVerbesS.SelectedIndexChanged
        TrouverVerbeG2(ListeVerbesS.SelectedItem.ToString)
    End Sub

    ''' <summary>
    ''' Last handler in the file, for the V box, working exactly like the others.
    ''' </summary>
    Private Sub ListeVerbesV_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListeVerbesV.SelectedIndexChanged
        TrouverVerbeG2(ListeVerbesV.SelectedItem.ToString)

    End Sub
End Class
