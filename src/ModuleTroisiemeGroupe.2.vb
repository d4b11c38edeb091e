Module ModuleTroisiemeGroupe
    ''' <summary>
    ''' Infinitive to conjugate; TroisiemeConnaitre reloads it on every activation.
    ''' </summary>
    Public Aconjuguer As String
End Module
