' Reads, counts, inserts and soft-deletes item pricing lines through a shared InventoryContext,
' and calls two stored procedures for deletion and value updates. GetList and GetListCount filter
' the same view by pricing id, so the count matches the rows that GetList pages through. Create
' and DeleteTable only change tracked entities and nothing here saves them, so the caller must
' save on the context. Delete and Update turn a failure message from the procedure into an
' exception.
Imports System.Data.Entity.Core.Objects

Public Class TmtItemPricingLinesDao
    Private Context As InventoryContext

    Public Sub New(Context As InventoryContext)
        Me.Context = Context
    End Sub


    Public Function GetList(ItplPricingId As Long, Skip As Long, Take As Long, SortExpression As String) As List(Of VMT_ITEM_PRICING_LINES_VO1)
        Try
            Dim data = From o In Context.VMT_ITEM_PRICING_LINES_VO1
                       Where o.ITPL_PRICING_ID = ItplPricingId
                       Select o
            If SortExpression IsNot Nothing Then
                data = Util.OrderBy(data, SortExpression)
            End If

            ' Skip=0 with Take=0 returns all matches, Skip=20 with Take=10 returns sorted rows 21
            ' to 30, and Take=0 with Skip=5 returns an empty list.
            If Take = 0 AndAlso Skip = 0 Then
                Return data.ToList()
            End If

            ' CInt throws OverflowException if Skip or Take is beyond the Integer range.
            Return data.Skip(CInt(Skip)).Take(CInt(Take)).ToList()

        Catch ex As Exception
            Throw
        End Try
    End Function

    Public Function GetListCount(ItplPricingId As Long) As Integer
        Try
            Dim data = From o In Context.VMT_ITEM_PRICING_LINES_VO1
                       Where o.ITPL_PRICING_ID = ItplPricingId
                       Select o
            Return data.Count()
        Catch ex As Exception
            Throw
        End Try

    End Function

    Public Function Create(ByRef o As TMT_ITEM_PRICING_LINES, UName As String) As TMT_ITEM_PRICING_LINES
        Try
            ' The key comes from the database sequence, so it is known before the entity is saved.
            o.ITPL_ID = Util.GetSequence("TMT_ITEM_PRICING_LINES_SEQ", Context)
            o.ITPL_CREATED_BY = UName
            o.ITPL_CREATED_ON = Util.GetCurrentDate(Context)
            o.ITPL_MODIFIED_BY = UName
            o.ITPL_MODIFIED_ON = o.ITPL_CREATED_ON
            o.ITPL_VERSION = 1
            o.ITPL_DELETED = "N"
            Context.TMT_ITEM_PRICING_LINES.Add(o)
            Return o
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    Public Sub DeleteTable(ByRef Id As Long, UName As String)
        Try

            ' Find returns Nothing for an unknown id, so the next line then throws
            ' NullReferenceException.
            Dim o As TMT_ITEM_PRICING_LINES = Context.TMT_ITEM_PRICING_LINES.Find(Id)

            o.ITPL_DELETED = "Y"
            o.ITPL_MODIFIED_BY = UName
            o.ITPL_MODIFIED_ON = Util.GetCurrentDate(Context)
            o.ITPL_VERSION += 1
        Catch ex As Exception
            Throw ex
        End Try
    End Sub


    Public Sub Delete(ItplId As Integer, UName As String)
        Try
            Dim result As New ObjectParameter("p_msg", "")
            Context.PK_INVT_MAIN_SP_TMT_ITEM_PRICINGLINES_DEL(ItplId, UName, result)
            ' The procedure reports its outcome in p_msg, and any other text becomes the exception
            ' message.
            If result.Value <> "EXIT_SUCCESS" Then Throw New Exception(result.Value)
        Catch ex As Exception
            Throw
        End Try
    End Sub


    Public Sub Update(ItplId As Long, NewValue As Long, UName As String)
        Try
            Dim result As New ObjectParameter("p_msg", "")
            Context.PK_INVT_MAIN_SP_TMT_ITEM_PRICINGLINES_UPD(ItplId, NewValue, UName, result)
            If result.Value <> "EXIT_SUCCESS" Then Throw New Exception(result.Value)
        Catch ex As Exception
            Throw
        End Try

    End Sub

End Class
