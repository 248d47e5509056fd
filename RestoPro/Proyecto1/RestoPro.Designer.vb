Namespace Proyecto1
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RestoPro
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.MostradorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CocinaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ParametrosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EmpleadosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AlmacenesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PlatosToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.IngredientesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.IngredientesDeUnPlatoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CocinerosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AyudantesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MostradorToolStripMenuItem, Me.CocinaToolStripMenuItem, Me.ParametrosToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(730, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'MostradorToolStripMenuItem
        '
        Me.MostradorToolStripMenuItem.Name = "MostradorToolStripMenuItem"
        Me.MostradorToolStripMenuItem.Size = New System.Drawing.Size(74, 20)
        Me.MostradorToolStripMenuItem.Text = "Mostrador"
        '
        'CocinaToolStripMenuItem
        '
        Me.CocinaToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PlatosToolStripMenuItem1, Me.IngredientesToolStripMenuItem, Me.IngredientesDeUnPlatoToolStripMenuItem})
        Me.CocinaToolStripMenuItem.Name = "CocinaToolStripMenuItem"
        Me.CocinaToolStripMenuItem.Size = New System.Drawing.Size(56, 20)
        Me.CocinaToolStripMenuItem.Text = "Cocina"
        '
        'ParametrosToolStripMenuItem
        '
        Me.ParametrosToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EmpleadosToolStripMenuItem, Me.CocinerosToolStripMenuItem, Me.AyudantesToolStripMenuItem, Me.AlmacenesToolStripMenuItem})
        Me.ParametrosToolStripMenuItem.Name = "ParametrosToolStripMenuItem"
        Me.ParametrosToolStripMenuItem.Size = New System.Drawing.Size(79, 20)
        Me.ParametrosToolStripMenuItem.Text = "Parametros"
        '
        'EmpleadosToolStripMenuItem
        '
        Me.EmpleadosToolStripMenuItem.Name = "EmpleadosToolStripMenuItem"
        Me.EmpleadosToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.EmpleadosToolStripMenuItem.Text = "Empleados"
        '
        'AlmacenesToolStripMenuItem
        '
        Me.AlmacenesToolStripMenuItem.Name = "AlmacenesToolStripMenuItem"
        Me.AlmacenesToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.AlmacenesToolStripMenuItem.Text = "Almacenes"
        '
        'PlatosToolStripMenuItem1
        '
        Me.PlatosToolStripMenuItem1.Name = "PlatosToolStripMenuItem1"
        Me.PlatosToolStripMenuItem1.Size = New System.Drawing.Size(202, 22)
        Me.PlatosToolStripMenuItem1.Text = "Platos"
        '
        'IngredientesToolStripMenuItem
        '
        Me.IngredientesToolStripMenuItem.Name = "IngredientesToolStripMenuItem"
        Me.IngredientesToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.IngredientesToolStripMenuItem.Text = "Ingredientes"
        '
        'IngredientesDeUnPlatoToolStripMenuItem
        '
        Me.IngredientesDeUnPlatoToolStripMenuItem.Name = "IngredientesDeUnPlatoToolStripMenuItem"
        Me.IngredientesDeUnPlatoToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.IngredientesDeUnPlatoToolStripMenuItem.Text = "Ingredientes de un plato"
        '
        'CocinerosToolStripMenuItem
        '
        Me.CocinerosToolStripMenuItem.Name = "CocinerosToolStripMenuItem"
        Me.CocinerosToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.CocinerosToolStripMenuItem.Text = "Cocineros"
        '
        'AyudantesToolStripMenuItem
        '
        Me.AyudantesToolStripMenuItem.Name = "AyudantesToolStripMenuItem"
        Me.AyudantesToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.AyudantesToolStripMenuItem.Text = "Ayudantes"
        '
        'RestoPro
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(730, 446)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "RestoPro"
        Me.Text = "Menu"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents MostradorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CocinaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ParametrosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EmpleadosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AlmacenesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PlatosToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IngredientesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IngredientesDeUnPlatoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CocinerosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AyudantesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
End Namespace
