Namespace Proyecto1
Public Class Cocineros
    Inherits Mantenimiento

    Public Sub New()
        ' Title, table and file Cocineros.xml share one name; columns Codigo, Nombre.
        MyBase.New("Cocineros", "Cocineros", "Codigo", "Nombre")
    End Sub
End Class
End Namespace
