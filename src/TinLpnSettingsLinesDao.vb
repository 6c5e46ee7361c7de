' Reads and maintains the detail lines of an LPN setting through an Entity Framework context given
' by the caller. Reads use the VIN_LPN_SETTINGSLINES_VO1 view filtered by parent setting id, with
' GetList and GetListCount together serving a paged grid. Create and DeleteTable change the table
' through the context, while Delete, DeleteAll and Update call database procedures that report
' their outcome in a p_msg output parameter.
Imports System.Data.Entity.Core.Objects

Public Class TinLpnSettingsLinesDao
    Private Context As InventoryContext

    'constructor
    Public Sub New(ByVal Context As InventoryContext)
        Me.Context = Context
    End Sub

    ''' <summary>
    ''' Filter, optional sort and paging build one deferred query that runs as a single SQL
    ''' statement at ToList.
    ''' </summary>
    Public Function GetList(ByVal LslLpnSettingId As Long, ByVal Skip As Long, ByVal Take As Long, ByVal SortExpression As String) As List(Of VIN_LPN_SETTINGSLINES_VO1)
        Try

            Dim wareHouses = (From o In Me.Context.VIN_LPN_SETTINGSLINES_VO1
                              Where o.LSL_LPNSETTING_ID = LslLpnSettingId
                              Select o)

            If SortExpression IsNot Nothing Then
                wareHouses = Util.OrderBy(wareHouses, SortExpression)
            End If

            ' Skip=0 and Take=0 returns every line. Otherwise Skip=20, Take=10 returns rows 21 to
            ' 30, and Skip=20 with Take=0 returns none. Paging needs a SortExpression, since LINQ
            ' to Entities accepts Skip only on ordered queries.
            If (Take = 0) AndAlso (Skip = 0) Then
                Return wareHouses.ToList
            Else
                Return wareHouses.Skip(Skip).Take(Take).ToList
            End If

        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' Uses the same filter as GetList and runs the count in the database, giving a pager its
    ''' total.
    ''' </summary>
    Public Function GetListCount(ByVal LslLpnSettingId As Long) As Integer
        Try
            Dim wareHouses = (From o In Me.Context.VIN_LPN_SETTINGSLINES_VO1
                              Where o.LSL_LPNSETTING_ID = LslLpnSettingId
                              Select o)

            Return wareHouses.Count
        Catch ex As Exception
            Throw
        End Try
    End Function

    'create table
    Public Function Create(ByRef o As TIN_LPN_SETTINGSLINES, ByVal UName As String) As TIN_LPN_SETTINGSLINES
        Try
            ' A caller-set LSL_ID is kept, and only 0 draws from the sequence; o is ByRef, so the
            ' caller sees the new id.
            If o.LSL_ID = 0 Then
                o.LSL_ID = Util.GetSequence("TIN_LPN_SETTINGSLINES_SEQ", Context)
            End If

            o.LSL_CREATED_BY = UName
            o.LSL_CREATED_ON = DateTime.Now
            o.LSL_MODIFIED_BY = UName
            o.LSL_MODIFIED_ON = o.LSL_CREATED_ON
            ' Version starts at 1, and DeleteTable raises it by one.
            o.LSL_VERSION = 1
            o.LSL_DELETED = "N"

            ' The row is written at once, so a line the grid shows is kept even when the form
            ' is closed without Save.
            Me.Context.TIN_LPN_SETTINGSLINES.Add(o)
            Me.Context.SaveChanges()

            Return o
        Catch ex As Exception
            Throw ex
        End Try
    End Function


    'delete table
    Public Sub DeleteTable(ByRef Id As Long, ByVal UName As String)
        Try
            Dim o As TIN_LPN_SETTINGSLINES
            ' Find returns Nothing for an unknown Id, so the next line then throws.
            o = Me.Context.TIN_LPN_SETTINGSLINES.Find(Id)
            ' Lines are flagged rather than removed, and nothing is saved here, so the change
            ' reaches the database only when the caller saves the context.
            o.LSL_DELETED = "Y"
            o.LSL_MODIFIED_BY = UName
            o.LSL_MODIFIED_ON = Util.GetCurrentDate(Context)
            o.LSL_VERSION += 1
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    'delete store procedure
    Public Sub Delete(ByVal LslId As Integer, ByVal UName As String)
        Try
            Dim p_msg As New ObjectParameter("p_msg", "")
            Context.PK_INVT_MAIN_SP_TIN_LPN_SETTINGSLINE_DEL(LslId, UName, p_msg)

            ' Any outcome other than EXIT_SUCCESS is raised as an exception carrying the
            ' procedure's message.
            If p_msg.Value <> "EXIT_SUCCESS" Then
                Throw New Exception(p_msg.Value)
            End If
        Catch ex As Exception
            Throw
        End Try
    End Sub

    'delete all store procedure
    Public Sub DeleteAll(ByVal LslId As String, ByVal UName As String)
        Try
            Dim p_msg As New ObjectParameter("p_msg", "")
            Context.PK_INVT_MAIN_SP_LPN_SETTINGLINES_DELETE(LslId, UName, p_msg)

            If p_msg.Value <> "EXIT_SUCCESS" Then
                Throw New Exception(p_msg.Value)
            End If
        Catch ex As Exception
            Throw
        End Try
    End Sub

    Public Sub Update(ByVal LslId As Long, ByVal LslQty As Long, _
                      ByVal LslQtyBefore As Long, ByVal LslQtyAfter As Long, ByVal UName As String)

        Try

            Dim p_msg As New ObjectParameter("p_msg", "")

            ' The procedure takes the before quantity ahead of the quantity, unlike this method's
            ' parameter order.
            Context.PK_INVT_MAIN_SP_TIN_LPN_SETTINGSLINES_UPD(LslId, LslQtyBefore, LslQty, LslQtyAfter, UName, p_msg)

            If p_msg.Value <> "EXIT_SUCCESS" Then
                Throw New Exception(p_msg.Value)
            End If

        Catch ex As Exception
            Throw
        End Try

    End Sub

    Public Function ReportGetList(ByVal OwnerId As Long, ByVal DepotId As Long, ByVal LslSettingsLinesId As Long) As List(Of VIN_LPN_SETTINGSLINES_VO1)
        Try
            ' The join lets the owner and depot filters apply to the setting header while the rows
            ' come from the lines view.
            Dim lists = From o In Context.VIN_LPN_SETTINGSLINES_VO1
                        Join LpnSettingsLines In Context.VIN_LPN_SETTINGS_VO1 On o.LSL_LPNSETTING_ID Equals LpnSettingsLines.LST_ID
                        Where LpnSettingsLines.LST_OWNER_ID = OwnerId _
                              And LpnSettingsLines.LST_DEPOT_ID = DepotId _
                              AndAlso o.LSL_LPNSETTING_ID = LslSettingsLinesId
                        Select o

            Return lists.ToList

        Catch ex As Exception
            Throw
        End Try

    End Function

End Class
