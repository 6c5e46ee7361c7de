' Stand-in for CCLNode of the maker's grid control library (CCLControls), which can't be had.
' PRIVEREL only imports it (QueryInventoriesCountsForm_Mod.5.vb: Imports CCLControls.CCLNode) and
' uses none of its members; it is a tree node.
Public Class CCLNode
    Inherits TreeNode
End Class
