''' <summary>
''' Infinitive loaded by TroisiemePeindre on activation; it must end in "ndre".
''' </summary>
Module ModuleTroisiemeGroupe
    'module public pour le troisieme groupe
    Public Aconjuguer As String

End Module
