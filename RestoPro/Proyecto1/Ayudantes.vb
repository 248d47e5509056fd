Namespace Proyecto1
Public Class Ayudantes
    Inherits Mantenimiento

    Public Sub New()
        ' Title, table and file Ayudantes.xml share one name; columns Codigo, Nombre.
        MyBase.New("Ayudantes", "Ayudantes", "Codigo", "Nombre")
    End Sub
End Class
End Namespace
