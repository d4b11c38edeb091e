''' <summary>
''' Opened by the menu's InfoT button; tests expect its Explication text to contain "aller".
''' </summary>
Public Class InfoTroisieme
End Class
