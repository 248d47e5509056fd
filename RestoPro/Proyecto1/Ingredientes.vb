Namespace Proyecto1
Public Class Ingredientes
    Inherits Mantenimiento

    Public Sub New()
        ' Title, table and file Ingredientes.xml share one name; columns Codigo, Nombre.
        MyBase.New("Ingredientes", "Ingredientes", "Codigo", "Nombre")
    End Sub
End Class
End Namespace
