Imports System.Reflection
Imports Proyecto1

Public Class RestoProTests

    ''' <summary>
    ''' Walks a menu path: the first text is matched among the top-level items, and each later text
    ''' among the previous item's drop-down. For example, ("Cocina", "Platos") returns Platos under
    ''' Cocina, and First throws if any text is not found.
    ''' </summary>
    Private Shared Function Item(menu As Form, ParamArray ruta As String()) As ToolStripMenuItem
        Dim actual = CType(menu.MainMenuStrip.Items.Cast(Of ToolStripItem)().First(Function(i) i.Text = ruta(0)), ToolStripMenuItem)
        For Each texto In ruta.Skip(1)
            actual = CType(actual.DropDownItems.Cast(Of ToolStripItem)().First(Function(i) i.Text = texto), ToolStripMenuItem)
        Next
        Return actual
    End Function

    Private Shared Function Pantalla(titulo As String) As Form
        ' Lets queued window messages run, so a form opened by a click is visible before the
        ' search; the function returns Nothing when no visible form has that title.
        Application.DoEvents()
        Return Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Text = titulo AndAlso f.Visible)
    End Function

    <Fact>
    Public Sub ElInicioAbreElMenuConSusPantallas()
        ' La ventana principal que crea el inicio del programa (My.Application).
        Dim aplicacion = GetType(RestoPro).Assembly.GetType("My.MyProject").GetProperty("Application", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing)
        ' Creates the startup form and stores it in MainForm, which the next line reads back.
        aplicacion.GetType().GetMethod("OnCreateMainForm", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(aplicacion, Nothing)
        Using menu As Form = aplicacion.GetType().GetProperty("MainForm", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(aplicacion)
            menu.Show()
            Assert.IsType(Of RestoPro)(menu)
            Assert.Equal("Menu", menu.Text)
            ' Order matters here, because Assert.Equal compares the arrays element by element.
            Assert.Equal({"Mostrador", "Cocina", "Parametros"}, menu.MainMenuStrip.Items.Cast(Of ToolStripItem)().Select(Function(i) i.Text).ToArray())
            Assert.Equal({"Platos", "Ingredientes", "Ingredientes de un plato"}, Item(menu, "Cocina").DropDownItems.Cast(Of ToolStripItem)().Select(Function(i) i.Text).ToArray())
            Assert.Equal({"Empleados", "Cocineros", "Ayudantes", "Almacenes"}, Item(menu, "Parametros").DropDownItems.Cast(Of ToolStripItem)().Select(Function(i) i.Text).ToArray())
        End Using
    End Sub

    ' Cierra la pantalla y la abre otra vez desde el menu.
    Private Shared Function Reabrir(menu As Form, grupo As String, titulo As String, abierta As Form) As Form
        ' Closing runs OnFormClosing, which commits the cell still being edited and writes the
        ' file.
        abierta.Close()
        Application.DoEvents()
        ' A new instance must load its rows from the XML file, so the returned form shows only
        ' what was saved.
        Item(menu, grupo, titulo).PerformClick()
        Dim otraVez = Pantalla(titulo)
        Assert.NotSame(abierta, otraVez)
        Return otraVez
    End Function

    Private Shared Function Grilla(pantalla As Form) As DataGridView
        ' Single throws unless exactly one grid sits directly in the form's Controls.
        Return pantalla.Controls.OfType(Of DataGridView)().Single()
    End Function

    Private Shared Function Filas(pantalla As Form) As List(Of String())
        ' The new-row placeholder is skipped, and each row becomes its cells' formatted texts in
        ' column order.
        Return Grilla(pantalla).Rows.Cast(Of DataGridViewRow)().Where(Function(f) Not f.IsNewRow).Select(Function(f) f.Cells.Cast(Of DataGridViewCell)().Select(Function(c) CStr(c.FormattedValue)).ToArray()).ToList()
    End Function

    ' Escribe un valor en cada celda de la fila nueva, una tras otra, como el usuario.
    Private Shared Function EscribirFilaNueva(pantalla As Form) As String()
        Dim g = Grilla(pantalla)
        Dim fila = g.NewRowIndex
        ' For three columns this gives "R0-…", "R1-…" and "R2-…" with the current ticks, so
        ' earlier runs' saved rows never match.
        Dim valores = Enumerable.Range(0, g.ColumnCount).Select(Function(c) "R" & c & "-" & DateTime.Now.Ticks).ToArray()
        For columna = 0 To valores.Length - 1
            ' Moving the current cell ends the previous cell's edit, so the last value stays in
            ' edit until Reabrir closes the form.
            g.CurrentCell = g.Rows(fila).Cells(columna)
            g.BeginEdit(False)
            g.EditingControl.Text = valores(columna)
        Next
        Return valores
    End Function

    ''' <summary>
    ''' Runs once for each maintenance screen, given as menu group and item text.
    ''' </summary>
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
            ' Empleados stays open for the whole test, so a second screen is open while the other
            ' is written and reopened.
            Item(menu, "Parametros", "Empleados").PerformClick()
            Item(menu, grupo, titulo).PerformClick()
            Dim abierta = Pantalla(titulo)
            Assert.NotNull(abierta)
            Assert.NotNull(Pantalla("Empleados"))

            ' Lo escrito en la fila nueva es un solo registro, y no queda ninguna fila en blanco.
            Dim valores = EscribirFilaNueva(abierta)
            Dim guardadas = Filas(Reabrir(menu, grupo, titulo, abierta))
            ' Exactly one saved row must equal the typed values; a row split across several rows,
            ' or saved twice, fails here.
            Assert.Single(guardadas, Function(f) f.SequenceEqual(valores))
            Assert.DoesNotContain(guardadas, Function(f) f.All(Function(v) v = ""))
            ' ToList copies the list first, because each Close removes a form from OpenForms
            ' during the loop.
            For Each f In Application.OpenForms.Cast(Of Form)().ToList()
                f.Close()
            Next
        End Using
    End Sub

    <Fact>
    Public Sub UnaFilaBorradaNoVuelve()
        Using menu As New RestoPro()
            menu.Show()
            Item(menu, "Cocina", "Ingredientes de un plato").PerformClick()
            Dim valores = EscribirFilaNueva(Pantalla("Ingredientes de un plato"))
            Dim abierta = Reabrir(menu, "Cocina", "Ingredientes de un plato", Pantalla("Ingredientes de un plato"))
            ' Expects the data file in the same directory as the program's assembly.
            Dim archivo = IO.Path.Combine(IO.Path.GetDirectoryName(GetType(RestoPro).Assembly.Location), "IngredientesDeUnPlato.xml")
            Assert.Contains(valores(0), IO.File.ReadAllText(archivo))

            ' La fila se elige por su encabezado y se borra con la tecla Suprimir: sale del archivo enseguida.
            Dim g = Grilla(abierta)
            ' Single throws if the written code appears in no row or in more than one.
            Dim fila = g.Rows.Cast(Of DataGridViewRow)().Single(Function(f) CStr(f.Cells(0).Value) = valores(0))
            g.ClearSelection()
            fila.Selected = True
            ' Runs the grid's own Delete-key handling on the selected row; RowsRemoved then calls
            ' Guardar, so the file is rewritten at once, before any close.
            g.GetType().GetMethod("ProcessDataGridViewKey", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(g, {New KeyEventArgs(Keys.Delete)})
            Assert.DoesNotContain(valores(0), IO.File.ReadAllText(archivo))
            ' Reopening confirms that the row is also gone from what is loaded back.
            Assert.DoesNotContain(Filas(Reabrir(menu, "Cocina", "Ingredientes de un plato", abierta)), Function(f) f(0) = valores(0))
            Pantalla("Ingredientes de un plato").Close()
        End Using
    End Sub
End Class
