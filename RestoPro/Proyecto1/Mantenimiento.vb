Namespace Proyecto1
''' <summary>
''' Pantalla de mantenimiento: una grilla con los registros de una tabla, que el usuario agrega,
''' edita y borra. Cada cambio se guarda en un archivo XML junto al programa.
''' </summary>
Public Class Mantenimiento
    Inherits System.Windows.Forms.Form

    Private ReadOnly Tabla As DataTable
    Private ReadOnly Archivo As String
    Private ReadOnly Grilla As New DataGridView()

    Protected Sub New(titulo As String, nombreTabla As String, ParamArray columnas As String())
        Text = titulo
        Tabla = New DataTable(nombreTabla)
        ' Las columnas son de la grilla misma: ligada a la tabla, Mono parte en varias filas la fila
        ' nueva que se escribe celda por celda.
        For Each columna In columnas
            Tabla.Columns.Add(columna)
            Grilla.Columns.Add(columna, columna)
        Next
        Archivo = IO.Path.Combine(My.Application.Info.DirectoryPath, nombreTabla & ".xml")
        If IO.File.Exists(Archivo) Then Tabla.ReadXml(Archivo)
        For Each fila As DataRow In Tabla.Rows
            Grilla.Rows.Add(fila.ItemArray)
        Next

        Grilla.Dock = DockStyle.Fill
        Controls.Add(Grilla)
    End Sub

    Protected Overrides Sub OnShown(e As EventArgs)
        ' Al mostrarse, la grilla quita y vuelve a poner su fila nueva: desde aqui se guarda cada cambio.
        AddHandler Grilla.CellValueChanged, AddressOf Guardar
        AddHandler Grilla.RowsRemoved, AddressOf Guardar
        MyBase.OnShown(e)
    End Sub

    Private Sub Guardar(sender As Object, e As EventArgs)
        ' Al cerrarse, la grilla quita sus filas: eso no se guarda. Las filas en blanco tampoco.
        If Disposing Then Return
        Tabla.Clear()
        For Each fila As DataGridViewRow In Grilla.Rows
            Dim valores = fila.Cells.Cast(Of DataGridViewCell)().Select(Function(celda) Convert.ToString(celda.Value)).ToArray()
            If Not fila.IsNewRow AndAlso valores.Any(Function(valor) valor <> "") Then Tabla.Rows.Add(valores)
        Next
        Tabla.WriteXml(Archivo, XmlWriteMode.WriteSchema)
    End Sub

    Protected Overrides Sub OnFormClosing(e As FormClosingEventArgs)
        ' La celda que se esta escribiendo pasa a la grilla, y con ello al archivo.
        Grilla.EndEdit()
        Guardar(Me, e)
        MyBase.OnFormClosing(e)
    End Sub
End Class
End Namespace
