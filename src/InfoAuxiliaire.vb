''' <summary>
''' Opened by the menu's InfoA button; tests expect its Explication text to contain "être et avoir".
''' </summary>
Public Class InfoAuxiliaire
End Class
