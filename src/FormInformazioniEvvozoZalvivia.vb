''' <summary>
''' A normal bordered window: it closes from its title bar, so it needs no close button.
''' </summary>
Public Class FormInformazioniEvvozoZalvivia
End Class
