Namespace Proyecto1
Public Class Platos
    Inherits Mantenimiento

    Public Sub New()
        ' Saves to Platos.xml; a third column, Precio, follows Codigo and Nombre.
        MyBase.New("Platos", "Platos", "Codigo", "Nombre", "Precio")
    End Sub
End Class
End Namespace
