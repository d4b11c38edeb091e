''' <summary>
''' Sends a verb chosen in any of fourteen list boxes to one shared routine, TrouverVerbe, as the
''' selected item's text. Each list has its own handler, tied to it by a Handles clause. Every
''' handler makes the same call, so which list the choice came from is not passed on. The form keeps
''' no state between selections.
''' </summary>
Public Class TroisiemeGroupeP
    ''' <summary>
    ''' The item is passed as its ToString text, so TrouverVerbe gets a string rather than the list
    ''' item object. The handlers below repeat this pattern, each for its own list.
    ''' </summary>
    Private Sub ListeVerbesA_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListeVerbesA.SelectedIndexChanged
        TrouverVerbe(ListeVerbesA.SelectedItem.ToString)
    End Sub
    Private Sub ListeVerbesB_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListeVerbesB.SelectedIndexChanged
        TrouverVerbe(ListeVerbesB.SelectedItem.ToString)
    End Sub
    Private Sub ListeVerbesC_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListeVerbesC.SelectedIndexChanged
        TrouverVerbe(ListeVerbesC.SelectedItem.ToString)
    End Sub
    ''' <summary>
    ''' This method's name drops the s found in ListeVerbesD. The Handles clause, not the method
    ''' name, connects it to that list, so renaming either one only needs the clause to stay
    ''' correct.
    ''' </summary>
    Private Sub ListeVerbeD_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListeVerbesD.SelectedIndexChanged
        TrouverVerbe(ListeVerbesD.SelectedItem.ToString)
    End Sub
    Private Sub ListeVerbesE_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListeVerbesE.SelectedIndexChanged
        TrouverVerbe(ListeVerbesE.SelectedItem.ToString)
    End Sub
    Private Sub ListeVerbesFGHIJ_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListeVerbesFGHIJ.SelectedIndexChanged
        TrouverVerbe(ListeVerbesFGHIJ.SelectedItem.ToString)
    End Sub
    Private Sub ListeVerbesLM_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListeVerbesLM.SelectedIndexChanged
        TrouverVerbe(ListeVerbesLM.SelectedItem.ToString)
    End Sub
    Private Sub ListeVerbesP_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListeVerbesP.SelectedIndexChanged
        TrouverVerbe(ListeVerbesP.SelectedItem.ToString)
    End Sub
    Private Sub ListeVerbesR_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListeVerbesR.SelectedIndexChanged
        TrouverVerbe(ListeVerbesR.SelectedItem.ToString)
    End Sub
    Private Sub ListeVerbesS_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListeVerbesS.SelectedIndexChanged
        TrouverVerbe(ListeVerbesS.SelectedItem.ToString)
    End Sub
    Private Sub ListeVerbesT_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListeVerbesT.SelectedIndexChanged
        TrouverVerbe(ListeVerbesT.SelectedItem.ToString)
    End Sub
    Private Sub ListeVerbesIJ_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListeVerbesIJ.SelectedIndexChanged
        TrouverVerbe(ListeVerbesIJ.SelectedItem.ToString)
    End Sub
    Private Sub ListeVerbesNO_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListeVerbesNO.SelectedIndexChanged
        TrouverVerbe(ListeVerbesNO.SelectedItem.ToString)
    End Sub
    ''' <summary>
    ''' A new verb list needs a handler like this one with its own Handles clause. Nothing else here
    ''' wires lists to TrouverVerbe.
    ''' </summary>
    Private Sub ListeVerbesV_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListeVerbesV.SelectedIndexChanged
        TrouverVerbe(ListeVerbesV.SelectedItem.ToString)
    End Sub
End Class
