' Stand-in for CCLIDatagridControl of the maker's grid control library (CCLControls), which can't
' be had: the four callbacks a form hosting a CCLDatagridControl implements. The forms call them
' themselves; the grid's data requests come back as the CCLConsultarDatos event.
Public Interface CCLIDatagridControl
    ''' <summary>Adds the form's own toolbar buttons and menu items.</summary>
    Sub LoadBotonesPersonalizados()
    ''' <summary>Declares the grid's columns (AgregarColumnas).</summary>
    Sub LoadColumnas()
    ''' <summary>Loads a page: Initialize = True starts again at the first record.</summary>
    Sub LoadDatos(Initialize As Boolean)
    ''' <summary>Gives the drop-down columns their lists.</summary>
    Sub LoadDetalleColumnasTipoComboBox()
End Interface
