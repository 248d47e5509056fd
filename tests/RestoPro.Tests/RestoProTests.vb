Imports System.Reflection
Imports Proyecto1

Public Class RestoProTests

    Private Shared Function Item(menu As Form, ParamArray ruta As String()) As ToolStripMenuItem
        Dim actual = CType(menu.MainMenuStrip.Items.Cast(Of ToolStripItem)().First(Function(i) i.Text = ruta(0)), ToolStripMenuItem)
        For Each texto In ruta.Skip(1)
            actual = CType(actual.DropDownItems.Cast(Of ToolStripItem)().First(Function(i) i.Text = texto), ToolStripMenuItem)
        Next
        Return actual
    End Function

    Private Shared Function Pantalla(titulo As String) As Form
        Application.DoEvents()
        Return Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Text = titulo AndAlso f.Visible)
    End Function

    <Fact>
    Public Sub ElInicioAbreElMenuConSusPantallas()
        ' La ventana principal que crea el inicio del programa (My.Application).
        Dim aplicacion = GetType(RestoPro).Assembly.GetType("My.MyProject").GetProperty("Application", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing)
        aplicacion.GetType().GetMethod("OnCreateMainForm", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(aplicacion, Nothing)
        Using menu As Form = aplicacion.GetType().GetProperty("MainForm", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(aplicacion)
            menu.Show()
            Assert.IsType(Of RestoPro)(menu)
            Assert.Equal("Menu", menu.Text)
            Assert.Equal({"Mostrador", "Cocina", "Parametros"}, menu.MainMenuStrip.Items.Cast(Of ToolStripItem)().Select(Function(i) i.Text).ToArray())
            Assert.Equal({"Platos", "Ingredientes", "Ingredientes de un plato"}, Item(menu, "Cocina").DropDownItems.Cast(Of ToolStripItem)().Select(Function(i) i.Text).ToArray())
            Assert.Equal({"Empleados", "Cocineros", "Ayudantes", "Almacenes"}, Item(menu, "Parametros").DropDownItems.Cast(Of ToolStripItem)().Select(Function(i) i.Text).ToArray())
        End Using
    End Sub

    <Theory>
    <InlineData("Cocina", "Platos")>
    <InlineData("Cocina", "Ingredientes")>
    <InlineData("Cocina", "Ingredientes de un plato")>
    <InlineData("Parametros", "Empleados")>
    <InlineData("Parametros", "Cocineros")>
    <InlineData("Parametros", "Ayudantes")>
    <InlineData("Parametros", "Almacenes")>
    Public Sub CadaPantallaGuardaLoQueSeEscribe(grupo As String, titulo As String)
        Using menu As New RestoPro()
            menu.Show()
            Item(menu, "Parametros", "Empleados").PerformClick()
            Item(menu, grupo, titulo).PerformClick()
            Dim abierta = Pantalla(titulo)
            Assert.NotNull(abierta)
            Assert.NotNull(Pantalla("Empleados"))

            ' Se escribe en la fila nueva de la grilla, y la pantalla se cierra.
            Dim valor = "R" & DateTime.Now.Ticks
            Dim grilla = abierta.Controls.OfType(Of DataGridView)().Single()
            grilla.CurrentCell = grilla.Rows(grilla.NewRowIndex).Cells(0)
            grilla.BeginEdit(False)
            grilla.EditingControl.Text = valor
            abierta.Close()
            Application.DoEvents()

            Item(menu, grupo, titulo).PerformClick()
            Dim otraVez = Pantalla(titulo)
            Assert.NotSame(abierta, otraVez)
            Dim filas = otraVez.Controls.OfType(Of DataGridView)().Single().Rows.Cast(Of DataGridViewRow)().Where(Function(f) Not f.IsNewRow)
            Dim valores = filas.SelectMany(Function(f) f.Cells.Cast(Of DataGridViewCell)().Select(Function(c) CStr(c.FormattedValue))).ToList()
            Assert.Contains(valor, valores)
            Assert.DoesNotContain(filas, Function(f) f.Cells.Cast(Of DataGridViewCell)().All(Function(c) CStr(c.FormattedValue) = ""))
            For Each f In Application.OpenForms.Cast(Of Form)().ToList()
                f.Close()
            Next
        End Using
    End Sub
End Class
