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
        For Each columna In columnas
            Tabla.Columns.Add(columna)
        Next
        Archivo = IO.Path.Combine(My.Application.Info.DirectoryPath, nombreTabla & ".xml")
        If IO.File.Exists(Archivo) Then Tabla.ReadXml(Archivo)
        AddHandler Tabla.RowChanged, AddressOf Guardar
        AddHandler Tabla.RowDeleted, AddressOf Guardar

        Grilla.Dock = DockStyle.Fill
        Grilla.DataSource = Tabla
        Controls.Add(Grilla)
    End Sub

    Private Sub Guardar(sender As Object, e As DataRowChangeEventArgs)
        ' La fila nueva de la grilla puede dejar filas en blanco: esas no se guardan.
        Dim guardadas = Tabla.Clone()
        For Each fila In Tabla.Select()
            If fila.ItemArray.Any(Function(valor) Not IsDBNull(valor)) Then guardadas.ImportRow(fila)
        Next
        guardadas.WriteXml(Archivo, XmlWriteMode.WriteSchema)
    End Sub

    Protected Overrides Sub OnFormClosing(e As FormClosingEventArgs)
        ' La fila que se esta escribiendo pasa a la tabla, y con ello al archivo.
        Grilla.EndEdit()
        BindingContext(Tabla).EndCurrentEdit()
        MyBase.OnFormClosing(e)
    End Sub
End Class
End Namespace
