Imports System.Data.Entity.Core.Objects

Public Class TinLpnSettingsDao
    Dim Context As InventoryContext

    Public Sub New(Context As InventoryContext)
        Me.Context = Context
    End Sub

    '''<summary>
    '''Get List paging
    '''</summary>
    '''<param name="LstOwnerId" type="Long">The owner id for searching</param>
    '''<param name="LstDepotId" type="Long">The depot id for searching</param>
    '''<param name="LstDocument" type="String">The document for searching</param>
    '''<param name="LstNotes" type="String">The notes for searching</param>
    '''<param name="LstState" type="String">The state for searching</param>
    '''<param name="LstDate" type="Date">The LST date for searching</param>
    '''<param name="Skip" type="Long">The record number to skip</param>
    '''<returns>The matching records of the requested page</returns>
    Public Function GetList(LstOwnerId As Long, LstDepotId As Long, LstDocument As String, LstNotes As String, LstState As String, LstDate As Date, Skip As Long, Take As Long, SortExpression As String) As List(Of VIN_LPN_SETTINGS_VO1)
        Try
            ' An owner or depot of 0 drops that condition here. A Nothing string filter or an unset Date
            ' (its default value) drops that condition.
            Dim list = (From o In Context.VIN_LPN_SETTINGS_VO1 Where (o.LST_OWNER_ID = LstOwnerId Or LstOwnerId = 0) And (o.LST_DEPOT_ID = LstDepotId Or LstDepotId = 0) _
                            And (o.LST_DOCUMENT = LstDocument Or String.IsNullOrEmpty(LstDocument)) And (o.LST_NOTES = LstNotes Or String.IsNullOrEmpty(LstNotes)) _
                            And (o.LST_DATE = LstDate Or LstDate = Nothing) _
                            And (o.LST_STATE = LstState Or LstState Is Nothing)
                        Select o)
            ' Sorting comes before paging, so Skip and Take count rows in the sorted order.
            If SortExpression IsNot Nothing Then
                list = Util.OrderBy(list, SortExpression)
            End If

            ' Skip and Take both 0 return every matching row. Otherwise, for example, Skip 20 with
            ' Take 10 returns rows 21 to 30.
            If Take = 0 And Skip = 0 Then
                Return list.ToList
            Else
                Return list.Skip(Skip).Take(Take).ToList
            End If

        Catch ex As Exception
            ' The bare Throw rethrows with the original stack trace. Nothing is logged or wrapped
            ' here.
            Throw
        End Try
    End Function

    '''<summary>
    '''Get List count
    '''</summary>
    '''<param name="LstOwnerId" type="Long">The owner id for searching</param>
    '''<param name="LstDepotId" type="Long">The depot id for searching</param>
    '''<param name="LstDocument" type="String">The document for searching</param>
    '''<param name="LstNotes" type="String">The notes for searching</param>
    '''<param name="LstState" type="String">The state for searching</param>
    '''<param name="LstDate" type="Date">The LST date for searching</param>
    '''<returns cref="Integer">Return the record number for user selecting</returns>
    Public Function GetListCount(LstOwnerId As Long, LstDepotId As Long, LstDocument As String, LstNotes As String, LstState As String, LstDate As Date) As Integer
        Try
            ' An owner or depot of 0 drops that condition here, the same as a Nothing string or an
            ' unset date.
            Dim list = (From o In Context.VIN_LPN_SETTINGS_VO1 Where (o.LST_OWNER_ID = LstOwnerId Or LstOwnerId = 0) And (o.LST_DEPOT_ID = LstDepotId Or LstDepotId = 0) _
                            And (o.LST_DOCUMENT = LstDocument Or String.IsNullOrEmpty(LstDocument)) And (o.LST_NOTES = LstNotes Or String.IsNullOrEmpty(LstNotes)) _
                            And (o.LST_DATE = LstDate Or LstDate = Nothing) _
                            And (o.LST_STATE = LstState Or LstState Is Nothing)
                        Select o)

            Return list.Count
        Catch ex As Exception
            Throw
        End Try
    End Function

    Public Function Sequence() As Long
        Try
            ' Initialising with an empty string makes the output parameters String-typed.
            Dim p_msg As New ObjectParameter("p_msg", "")
            Dim P_ID As New ObjectParameter("P_ID", "")
            Context.PK_INVT_MAIN_SP_TIN_LPN_SETTINGS_ID(p_msg, P_ID)
            ' Any message other than EXIT_SUCCESS becomes the exception text.
            If p_msg.Value <> "EXIT_SUCCESS" Then
                Throw New Exception(p_msg.Value)
            End If
            ' The String output is converted implicitly to Long, so a non-numeric value fails
            ' here.
            Return P_ID.Value
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Create object
    ''' </summary>
    ''' <param name="Group">The object needed for creating</param>
    ''' <param name="UName">User name</param>
    Public Sub Create(Group As VIN_LPN_SETTINGS_VO1, UName As String)
        Try
            Dim p_msg As New ObjectParameter("p_msg", "")

            ' The id is taken from the passed object and is not generated in this call. Sequence
            ' supplies a new one.
            Context.PK_INVT_MAIN_SP_TIN_LPN_SETTINGS_CREATE(Group.LST_ID, Group.LST_OWNER_ID, Group.LST_DEPOT_ID, Group.LST_DOCUMENT, Group.LST_NOTES, Group.LST_DATE, _
                                                                UName, p_msg)

            ' The database's message is surfaced as-is, so callers see the procedure's own error
            ' text.
            If p_msg.Value <> "EXIT_SUCCESS" Then
                Throw New Exception(p_msg.Value)
            End If

        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>Delete object</summary>
    ''' <param name="LstId">The object wil be deleted</param>
    ''' <param name="UName">User name</param>
    Public Sub Delete(LstId As Integer, UName As String)
        Try
            Dim p_msg As New ObjectParameter("p_msg", "")

            Context.PK_INVT_MAIN_SP_TIN_LPN_SETTINGS_DELETED(LstId, UName, p_msg)

            If p_msg.Value <> "EXIT_SUCCESS" Then
                Throw New Exception(p_msg.Value)
            End If

        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Update object
    ''' </summary>
    ''' <param name="Group">The object will be updated</param>
    ''' <param name="UName">User name</param>
    Public Sub Update(Group As VIN_LPN_SETTINGS_VO1, UName As String)
        Try
            Dim p_msg As New ObjectParameter("p_msg", "")

            ' LST_DATE is not passed, so this call leaves the stored date unchanged.
            Context.PK_INVT_MAIN_SP_TIN_LPN_SETTINGS_UPDATE(Group.LST_ID, Group.LST_OWNER_ID, Group.LST_DEPOT_ID, Group.LST_DOCUMENT, Group.LST_NOTES, UName, p_msg)

            If p_msg.Value <> "EXIT_SUCCESS" Then
                Throw New Exception(p_msg.Value)
            End If

        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Run the setting process
    ''' </summary>
    ''' <param name="LstId">The setting to process</param>
    ''' <param name="OwnerId">The owner</param>
    ''' <param name="DepotId">The depot</param>
    ''' <param name="UName">User name</param>
    Public Sub SettingProcess(LstId As Long, OwnerId As Long, DepotId As Long, UName As String)
        Try
            Dim p_msg As New ObjectParameter("p_msg", "")

            Context.PK_INVT_MAIN_SP_LPN_SETTING_PROCESS(LstId, OwnerId, DepotId, UName, p_msg)

            ' A failed process throws with the database message, so callers must not treat
            ' completion of this call as success unless it returns normally.
            If p_msg.Value <> "EXIT_SUCCESS" Then
                Throw New Exception(p_msg.Value)
            End If

        Catch ex As Exception
            Throw
        End Try
    End Sub
End Class
