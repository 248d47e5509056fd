Namespace Proyecto1
Public Class IngredientesDeUnPlato
    Inherits Mantenimiento

    Public Sub New()
        ' Saves to IngredientesDeUnPlato.xml with three columns: Plato, Ingrediente and Cantidad.
        MyBase.New("Ingredientes de un plato", "IngredientesDeUnPlato", "Plato", "Ingrediente", "Cantidad")
    End Sub
End Class
End Namespace
