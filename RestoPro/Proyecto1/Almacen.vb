Namespace Proyecto1
Public Class Almacen
    Inherits Mantenimiento

    Public Sub New()
        ' Saves to Almacen.xml, titled "Almacenes"; columns Codigo and Nombre.
        MyBase.New("Almacenes", "Almacen", "Codigo", "Nombre")
    End Sub
End Class
End Namespace
