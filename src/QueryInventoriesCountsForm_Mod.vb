' Declares the designer-generated fields of a Windows Forms form that implements the CCLControls
' datagrid interface. These include context-menu items for assigning users, raising or lowering
' task priority, enabling, completing or cancelling tasks and adding orders, plus a print dialog
' and a results tab holding a grid. The private fields hold shared state: a security context, an
' inventory service, a DAO, view-object lists, and a stream list with a page index. Dispose
' releases the designer container before the base form.
Imports PRIVEREL.SwConstantes
Imports SWSecure
Imports SW.InventoryService
Imports Microsoft.Reporting.WinForms
Imports System.IO
Imports CCLControls
Imports System.ComponentModel
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class QueryInventoriesCountsForm_Mod
    Inherits System.Windows.Forms.Form
    Implements CCLControls.CCLIDatagridControl

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Panel2 As Panel
    ''' <summary>
    ''' These fields are WithEvents, so event handlers can attach to them with Handles clauses.
    ''' </summary>
    Friend WithEvents ContextMenuStrip2 As ContextMenuStrip
    Friend WithEvents TlsMenuUsers As ToolStripMenuItem
    Friend WithEvents TlsAssingUsers As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents TlsTaskPriority As ToolStripMenuItem
    Friend WithEvents TlsMenuItemIncrement As ToolStripMenuItem
    Friend WithEvents TlsMenuItemDecrement As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As ToolStripSeparator
    Friend WithEvents TlsEnabledTask As ToolStripMenuItem
    Friend WithEvents TlsCompleteTask As ToolStripMenuItem
    Friend WithEvents TlsCancelTasks As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As ToolStripSeparator
    Friend WithEvents TlsAddOrder As ToolStripMenuItem
    Friend WithEvents PrintDialog1 As PrintDialog
    Friend WithEvents tpInventarioResultado As TabPage
    Friend WithEvents DatagridControlCCLInventarioResultado As CCLControls.CCLDatagridControl

    Private ctx As SWSecure.SecurityContext
    Private ServiceInventory As IServiceMain
    Private _action As Util.ActionForm

    Private tinInventoryUsers As TIN_INVENTORY_USERS

    Private _Row As DataRow
    Private Item As ListViewItem

    Private inventariesDAO As TmtInventoriesDao

    Private InventoryRCVO1 As List(Of VIN_INVENTORY_TASKS_RC_VO1)
    Private InventoryLpnItems_VO1 As List(Of VIN_INVENTORY_LPNITEMS_VO1)
    Private InventoryResultKpi_VO1 As List(Of VIN_INVENTORY_RESULTKPI_VO1)
    Private RowCountsLocation As Long
    ''' <summary>
    ''' The page index starts at zero as an Integer default until it is assigned.
    ''' </summary>
    Private m_streams As IList(Of Stream)
    Private m_currentPageIndex As Integer

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Managed components are released only when disposing is True, which is not the
            ' finalizer path, and only if the container was created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Being in Finally, the base form is disposed even if releasing the components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
