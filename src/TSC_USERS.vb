' Holds one user record as settable properties: name, password, audit fields, a version counter,
' text deletion and lock flags, an optional password-change date, and four collections linking the
' user to related rows.
Imports System
Imports System.Collections
Imports System.Collections.Generic

Partial Public Class TSC_USERS

    Public Property USR_ID As Long

    Public Property USR_NAME As String

    Public Property USR_PASSWORD As String

    Public Property USR_DESCRIPTION As String

    Public Property USR_CREATED_BY As String

    Public Property USR_CREATED_ON As Date

    Public Property USR_MODIFIED_BY As String

    Public Property USR_MODIFIED_ON As Date

    Public Property USR_VERSION As Long

    Public Property USR_DELETED As String

    ''' <summary>
    ''' Nullable, so Nothing means no password-change date is set.
    ''' </summary>
    Public Property USR_PWCHANGE_ON As Nullable(Of Date)

    Public Property USR_LOCKED As String

    ''' <summary>
    ''' Each collection starts as an empty HashSet, so items can be added without a null check and
    ''' equal items are stored once.
    ''' </summary>
    Public Overridable Property TIN_INVENTORY_USERS As ICollection(Of TIN_INVENTORY_USERS) = New HashSet(Of TIN_INVENTORY_USERS)

    Public Overridable Property TMT_PRINTER_USERS As ICollection(Of TMT_PRINTER_USERS) = New HashSet(Of TMT_PRINTER_USERS)

    Public Overridable Property TMT_TASKS As ICollection(Of TMT_TASKS) = New HashSet(Of TMT_TASKS)

    Public Overridable Property TSC_GROUP_MEMBERS As ICollection(Of TSC_GROUP_MEMBERS) = New HashSet(Of TSC_GROUP_MEMBERS)
End Class
