Partial Class QueryInventoriesCountsForm_Mod
    Inherits System.Windows.Forms.Form

    Friend WithEvents BtnClose As System.Windows.Forms.Button
    Friend WithEvents LblTitle As System.Windows.Forms.Label
    Friend WithEvents pnlDetalle As System.Windows.Forms.Panel
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl

    Friend WithEvents tpTareas As System.Windows.Forms.TabPage
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents tpResultados As System.Windows.Forms.TabPage
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents TreeViewGruposTarea As System.Windows.Forms.TreeView
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents AdicionarGrupoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents G1ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CMStripOTsRefresh As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ActualizarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuStripOT As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ActivarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImprimirToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents EliminarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TxtConteoS1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents ImageListLarge As System.Windows.Forms.ImageList
    Friend WithEvents ImageListLarge2 As System.Windows.Forms.ImageList
    Friend WithEvents ContextMenuStripUbicaciones As ContextMenuStrip
    Friend WithEvents MitEliminarUbicacion As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents CerrarToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Label4 As Label
    Friend WithEvents DatagridControlCCL1 As CCLControls.CCLDatagridControl
    Friend WithEvents TabControl2 As TabControl
    Friend WithEvents tpConteo As TabPage
    Friend WithEvents tpReconteo As TabPage
    Friend WithEvents DatagridControlCCLReconteo As CCLControls.CCLDatagridControl
    Friend WithEvents tpCerrarInventario As TabPage
    Friend WithEvents pnlSettingTypes As Panel
    Friend WithEvents btnCloseInventory As Button
    Friend WithEvents tpIndicadores As TabPage
    Friend WithEvents pnlPruebaIndicadores As Panel
    Friend WithEvents IndicadorPanelControl1 As CCLControls.CCLIndicatorPanelControl
    Friend WithEvents ToolStrip2 As ToolStrip
    Friend WithEvents btnActualizar As ToolStripButton
    Friend WithEvents tpInventario As TabPage
    Friend WithEvents DatagridControlCCLInventario As CCLControls.CCLDatagridControl
    Friend WithEvents tpResultados2 As TabPage
    Friend WithEvents DatagridControlCCL2 As CCLControls.CCLDatagridControl
    Friend WithEvents DatagridControlCCLTareas As CCLControls.CCLDatagridControl
End Class
