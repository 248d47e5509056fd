Namespace Proyecto1
Public Class Empleados
    Inherits Mantenimiento

    Public Sub New()
        ' Title, table and file Empleados.xml share one name; columns Codigo, Nombre.
        MyBase.New("Empleados", "Empleados", "Codigo", "Nombre")
    End Sub
End Class
End Namespace
