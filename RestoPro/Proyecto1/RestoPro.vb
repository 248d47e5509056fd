' Main menu window: each menu item's Click handler only calls Show on one other window, passing no
' data and sharing no state, so the windows can be opened in any order and as often as wanted.
Namespace Proyecto1
Public Class RestoPro

    Private Sub EmpleadosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EmpleadosToolStripMenuItem.Click
        ' Show returns at once without waiting for the opened window to close, so this menu stays
        ' usable while that window is open.
        Empleados.Show()
    End Sub

    Private Sub AlmacenesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AlmacenesToolStripMenuItem.Click
        Almacen.Show()
    End Sub

    Private Sub PlatosToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles PlatosToolStripMenuItem1.Click
        Platos.Show()
    End Sub

    Private Sub IngredientesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles IngredientesToolStripMenuItem.Click
        Ingredientes.Show()
    End Sub

    Private Sub IngredientesDeUnPlatoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles IngredientesDeUnPlatoToolStripMenuItem.Click
        IngredientesDeUnPlato.Show()
    End Sub

    Private Sub CocinerosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CocinerosToolStripMenuItem.Click
        Cocineros.Show()
    End Sub

    Private Sub AyudantesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AyudantesToolStripMenuItem.Click
        Ayudantes.Show()
    End Sub
End Class
End Namespace
