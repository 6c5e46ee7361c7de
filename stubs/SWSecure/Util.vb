' Stand-in for the helper class Util of the maker's SWSecure library. The program only names it in
' an Imports alias (VinLpnItemsDao.vb: Imports Util = SWSecure.Util); the Util.OrderBy call there
' binds to the program's own PRIVEREL.Util, because a type of the containing namespace goes before
' an Imports alias. So nothing of it is called, and it has no members.
Namespace SWSecure
    Public NotInheritable Class Util
    End Class
End Namespace
