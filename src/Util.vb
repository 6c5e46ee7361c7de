' Shared helpers for a WinForms inventory client. They cover resource text lookup, Oracle sequence
' and date reads through the context's Database, a network ping, DataGridView column setup, date
' parsing and zero-padding, ordering an IQueryable by a property name given as text, building
' OracleCommand parameters that turn empty or zero values into DBNull, and getting the Oracle part
' of an exception's message. The methods share no state and can be called in any order. Each one
' gets everything it needs through its arguments.
Imports System.Data.Common
Imports System.Data.Entity.Core.Objects
Imports System.Data.Entity.Core.EntityClient
Imports System.Globalization
Imports System.Resources
Imports System.Reflection
Imports System.Linq.Expressions
Imports System.Text.RegularExpressions
Imports Oracle.DataAccess.Client

Public Class Util

    Public Const EXIT_SUCCESS As String = "EXIT_SUCCESS"

    ''' <summary>
    ''' Opens a new ResXResourceSet over My.Resources.langFile on each call and disposes it
    ''' afterwards. A key that is not in the set gives Nothing.
    ''' </summary>
    Public Shared Function GetResxMessage(Key As String) As String
        Using resxSet As New ResXResourceSet(My.Resources.langFile)
            Return resxSet.GetString(Key)
        End Using
    End Function

    Public Shared Function GetSequence(Name As String, ByRef Context As InventoryContext) As Long
        ' The name is put directly into the SQL text and cannot be bound as a parameter, so only
        ' an identifier is accepted, with an optional schema prefix. For example, INV.SEQ_TASK
        ' passes, while a name with spaces, quotes or semicolons throws before any query runs.
        If Name Is Nothing OrElse Not Regex.IsMatch(Name, "^[A-Za-z][A-Za-z0-9_$#]*(\.[A-Za-z][A-Za-z0-9_$#]*)?$") Then
            Throw New ArgumentException("Invalid sequence name.", "Name")
        End If
        Dim Query As String = String.Format("SELECT {0}.NEXTVAL FROM DUAL", Name)
        ' DUAL yields one row, so one MoveNext positions the enumerator on the sequence value.
        Using Enm = Context.Database.SqlQuery(Of Long)(Query).GetEnumerator
            Enm.MoveNext()
            Return Enm.Current
        End Using
    End Function

    ''' <summary>
    ''' Runs the stored procedure mapped on the context and reads its output parameter p_NEXTVAL
    ''' after the call. The value is converted from Object to Decimal on return, and the Catch only
    ''' rethrows with the original stack kept.
    ''' </summary>
    Public Shared Function SP_SEQUENCE_NEXTVAL(ByVal p_SEQUENCE_NAME As String, ByVal P_INCREMENT As Decimal, ByRef Context As InventoryContext) As Decimal
        Try
            Dim _P_NEXTVAL = New ObjectParameter("p_NEXTVAL", "")
            Context.PK_UTIL_SP_SEQUENCE_NEXTVAL(p_SEQUENCE_NAME, P_INCREMENT, _P_NEXTVAL)
            Return _P_NEXTVAL.Value
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' CURRENT_DATE is evaluated by the database in its session time zone, so the result comes from
    ''' the server clock and not from the client machine.
    ''' </summary>
    Public Shared Function GetCurrentDate(ByRef Context As InventoryContext) As Date
        Dim Query As String = "SELECT CURRENT_DATE FROM DUAL"
        Using Enm = Context.Database.SqlQuery(Of Date)(Query).GetEnumerator
            Enm.MoveNext()
            Return Enm.Current
        End Using
    End Function

    ''' <summary>
    ''' Any exception from the ping, such as a host name that cannot be resolved, is reported as
    ''' False, the same as no reply. Timeout is in milliseconds.
    ''' </summary>
    Public Shared Function NetworkPing(Host As String, Timeout As Integer) As Boolean
        Try
            If My.Computer.Network.Ping(Host, Timeout) Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try

    End Function

    Public Shared Sub ApplyCustomStyleDColumn(Dgv As DataGridView, ColumnName As String, Header As String, Width As Integer, Index As Integer, Optional IsReadOnly As Boolean = True, Optional Color As System.Drawing.Color = Nothing)
        Dgv.Columns(ColumnName).Visible = True
        Dgv.Columns(ColumnName).HeaderText = Header
        Dgv.Columns(ColumnName).Width = Width
        Dgv.Columns(ColumnName).DisplayIndex = Index
        Dgv.Columns(ColumnName).ReadOnly = IsReadOnly
        Dgv.Columns(ColumnName).DefaultCellStyle.BackColor = Color
    End Sub

    ''' <summary>
    ''' Ds is late-bound and must expose a ToArray member; the array it returns becomes the item
    ''' source. The cell value is matched against ValueMember through DataPropertyName. When
    ''' read-only, DisplayStyle Nothing draws the cell as plain text with no drop-down button.
    ''' </summary>
    Public Shared Sub ApplyCustomStyleComboBoxColumn(ByRef Dgv As DataGridView, Ds As Object, Name As String, DataPropertyName As String, Header As String, DisplayMember As String, ValueMember As String, Width As Integer, Index As Integer, Optional IsReadOnly As Boolean = True)
        Dim DCbc As New DataGridViewComboBoxColumn
        DCbc.DataSource = Ds.ToArray
        DCbc.DisplayMember = DisplayMember
        DCbc.ValueMember = ValueMember
        DCbc.DataPropertyName = DataPropertyName
        DCbc.Name = Name
        DCbc.HeaderText = Header
        DCbc.Width = Width
        DCbc.DisplayIndex = Index
        If IsReadOnly = True Then
            DCbc.ReadOnly = True
            DCbc.DisplayStyle = DataGridViewComboBoxDisplayStyle.Nothing
        End If
        Dgv.Columns.Add(DCbc)
    End Sub

    ''' <summary>
    ''' Returns Nothing for null input, for the text "/  /" and for any text that fails to parse.
    ''' Only a parsed value comes back as a DateTime boxed in Object.
    ''' </summary>
    Public Shared Function CTypeDateString(o As Object, Optional culture As CultureInfo = Nothing) As Object

        Try
            If o Is Nothing Then
                Return Nothing
            End If

            If o.ToString.Trim = "/  /" Then
                Return Nothing
            End If

            If culture Is Nothing Then
                ' The default culture puts the day before the month, so "05/03" is read as day 5
                ' of month 3.
                culture = New CultureInfo("es-CO", True)
            End If

            Return DateTime.Parse(CStr(o), culture
                                  )
        Catch ex As Exception
            Return Nothing
        End Try

    End Function

    Public Shared Function CTypeDate(DateStart As Date, DateEnd As Date)
        Try
            If Len(DateStart.Month > 1) Then

            End If
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Left-pads Nro with zeros to Cantidad characters. For ceros("42", 5), A becomes six zeros,
    ''' Mid takes 5 − 2 = 3 of them, and the result is "00042". A trimmed number already Cantidad
    ''' long comes back unchanged.
    ''' </summary>
    Public Shared Function ceros(ByVal Nro As String, ByVal Cantidad As Integer) As String
        Dim Numero As String
        Dim A As String
        Dim j As Integer

        Numero = Trim(Nro)
        A = "0"
        For j = 1 To Cantidad
            A = A + "0"
        Next j
        ceros = Mid(A, 1, Cantidad - Len(Numero)) + Numero
    End Function

    ''' <summary>
    ''' Sorts by a property named at run time. It builds the lambda x =&gt; x.Property as an
    ''' expression tree and calls Queryable.OrderBy or OrderByDescending through reflection, so a
    ''' LINQ provider can still translate the sort.
    ''' </summary>
    Public Shared Function OrderBy(Of T)(source As IQueryable(Of T),
        sortExpression As String) As IQueryable(Of T)

        If source Is Nothing Then
            Throw New ArgumentNullException("source", "source is null.")
        End If

        If String.IsNullOrEmpty(sortExpression) Then
            Throw New ArgumentException("sortExpression is null or empty.", "sortExpression")
        End If

        ' Splitting on single spaces means "Name desc" gives ["Name", "desc"]. With a double
        ' space, part 1 is empty and the sort is ascending. A leading space leaves part 0 empty,
        ' so source is returned unsorted.
        Dim parts As String() = sortExpression.Split(New Char() {" "c})
        Dim isDescending As Boolean = False
        Dim propertyName As String = ""
        Dim tType As Type = GetType(T)

        If parts.Length > 0 AndAlso parts(0) <> "" Then
            propertyName = parts(0)

            If parts.Length > 1 Then
                ' Any second word containing "esc", such as DESC or desc, sorts descending. ASC
                ' and every other word sort ascending.
                isDescending = parts(1).ToLower().Contains("esc")
            End If

            ' GetProperty is case-sensitive and finds public properties only, so "name" does not
            ' match a property called Name.
            Dim prop As PropertyInfo = tType.GetProperty(propertyName)

            If prop Is Nothing Then
                Throw New ArgumentException(String.Format("No property '{0}' on type '{1}'", propertyName, tType.Name))
            End If

            Dim funcType As Type = GetType(Func(Of ,)).MakeGenericType(tType, prop.PropertyType)

            ' The property type is known only at run time, so the generic Expression.Lambda
            ' overload is chosen by reflection and closed over Func(Of T, PropertyType).
            Dim lambdaBuilder As MethodInfo = GetType(Expression).GetMethods().First(Function(x) x.Name = "Lambda" AndAlso x.ContainsGenericParameters AndAlso x.GetParameters().Length = 2).MakeGenericMethod(funcType)

            Dim parameter As ParameterExpression = Expression.Parameter(tType)
            Dim propExpress As MemberExpression = Expression.[Property](parameter, prop)

            Dim sortLambda = lambdaBuilder.Invoke(Nothing, New Object() {propExpress, New ParameterExpression() {parameter}})

            ' The two-parameter filter picks the overload taking source and key selector, not the
            ' one that also takes a comparer.
            Dim sorter As MethodInfo = GetType(Queryable).GetMethods().FirstOrDefault(Function(x) x.Name = (If(isDescending, "OrderByDescending", "OrderBy")) AndAlso x.GetParameters().Length = 2).MakeGenericMethod(tType, prop.PropertyType)

            Return DirectCast(sorter.Invoke(Nothing, New Object() {source, sortLambda}), IQueryable(Of T))
        End If

        Return source
    End Function

    ''' <summary>
    ''' Adds an input parameter. Zero for Integer, Long, Double or Single, Nothing for String and
    ''' the default Date all become DBNull, so a real zero cannot be sent through this overload.
    ''' </summary>
    Public Shared Sub SetParameter(ByRef Cmd As OracleCommand, ColumnName As String, Value As Object, ColumnType As OracleDbType)
        Cmd.Parameters.Add(New OracleParameter(ColumnName, ColumnType))

        If TypeOf Value Is Integer Then
            Dim v As Integer = Value
            If v = 0 Then
                Cmd.Parameters.Item(ColumnName).Value = DBNull.Value
            Else
                Cmd.Parameters.Item(ColumnName).Value = Value
            End If
        ElseIf TypeOf Value Is Long Then
            Dim v As Long = Value
            If v = 0 Then
                Cmd.Parameters.Item(ColumnName).Value = DBNull.Value
            Else
                Cmd.Parameters.Item(ColumnName).Value = Value
            End If
        ElseIf TypeOf Value Is Double Then
            Dim v As Double = Value
            If v = 0.0 Then
                Cmd.Parameters.Item(ColumnName).Value = DBNull.Value
            Else
                Cmd.Parameters.Item(ColumnName).Value = Value
            End If
        ElseIf TypeOf Value Is Single Then
            Dim v As Single = Value
            If v = 0.0 Then
                Cmd.Parameters.Item(ColumnName).Value = DBNull.Value
            Else
                Cmd.Parameters.Item(ColumnName).Value = Value
            End If
        ElseIf TypeOf Value Is String Then
            Dim v As String = Value
            ' In Visual Basic an empty string compares equal to Nothing, so both "" and a null
            ' string give DBNull.
            If v = Nothing Then
                Cmd.Parameters.Item(ColumnName).Value = DBNull.Value
            Else
                Cmd.Parameters.Item(ColumnName).Value = Value
            End If
        ElseIf TypeOf Value Is DateTime Then
            Dim v As DateTime = Value
            ' Comparing with Nothing checks for the default DateTime (MinValue), which is sent as
            ' DBNull.
            If v = Nothing Then
                Cmd.Parameters.Item(ColumnName).Value = DBNull.Value
            Else
                Cmd.Parameters.Item(ColumnName).Value = Value
            End If
        Else
            If Value Is Nothing Then
                Cmd.Parameters.Item(ColumnName).Value = DBNull.Value
            Else
                Cmd.Parameters.Item(ColumnName).Value = Value
            End If
        End If
    End Sub

    Public Enum ActionForm
        CREATE
        EDIT
    End Enum

    Public Enum TaskTypes
        CI ' Physical Inventory
        IB ' Inbound
        OB ' Outbound
        PA ' Ocupación de pallets
        PC ' Conteo cíclico
        PK ' Porder pick
        PW ' Pallet to Wharehouse
        PZ ' Conteo por Zona
        RL ' Resurtir ubicaciones (Replenish Location)
        RP ' Resurtido en bodega (Replenish Wharehouse)
        TR
        WI ' Inventario Físico sin ubicación
    End Enum

    ''' <summary>
    ''' Checks one character by its code. When letters are allowed, it accepts digits 0–9, a–z, A–Z,
    ''' hyphen, comma, period, space and code 8. Otherwise it accepts only digits, hyphen, comma and
    ''' code 8.
    ''' </summary>
    Public Shared Function ValidarCaracteresUbicacion(Numero As Char, PermiteLetras As Boolean) As Boolean
        Try
            Dim Y As Integer = Asc(Numero)
            If PermiteLetras = True Then
                If (Y >= 48 And Y <= 57) Or (Y >= 97 And Y <= 122) Or (Y >= 65 And Y <= 90) Or Y = 45 Or Y = 8 Or Y = 44 Or Y = 46 Or Y = 32 Then
                    Return True
                Else
                    Return False
                End If
            Else
                If (Y >= 48 And Y <= 57) Or Y = 45 Or Y = 8 Or Y = 44 Then
                    Return True
                Else
                    Return False
                End If
            End If

        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' DaysInMonth throws for a month outside 1–12 or a year outside 1–9999, and the Catch turns
    ''' that into False. For day 29 of month 2 in a non-leap year, D is 28, so the result is False.
    ''' </summary>
    Public Shared Function ValidarFecha(Dia As Integer, Mes As Integer, Anio As Integer) As Boolean
        Try
            Dim D As Integer = DateTime.DaysInMonth(Anio, Mes)
            If Dia >= 1 AndAlso Dia <= D Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Replaces each "ORA-" marker with "|" and splits on it. With no marker the whole message
    ''' comes back. Otherwise the text between the first and second marker is returned with the
    ''' "ORA-" prefix restored. For "Error ORA-20001: low stock ORA-06512: at line", the result is
    ''' "ORA-20001: low stock ". A "|" already in the message also acts as a split point.
    ''' </summary>
    Private Shared Function GetFormatException(Message As String)
        Dim Source As String = Message.Replace("ORA-", "|")
        Dim Items = Source.Split("|")
        Select Case Items.Length
            Case 0 : Return Nothing
            Case 1 : Return Items(0)
            Case Else : Return "ORA-" + Items(1)
        End Select
    End Function

    ''' <summary>
    ''' Recurses down InnerException until it reaches the innermost exception, then formats that
    ''' exception's message.
    ''' </summary>
    Public Shared Function GetInnerExceptionMessage(ex As Exception) As String
        If ex.InnerException Is Nothing Then
            Return GetFormatException(ex.Message)
        ElseIf Not ex.InnerException Is Nothing Then
            Return GetInnerExceptionMessage(ex.InnerException)
        Else
            Return GetFormatException(ex.InnerException.Message)
        End If
    End Function

	''' <summary>
	''' Starts every parameter as DBNull and copies Value only when it is a Long, Integer, Decimal
	''' or non-empty String. Values of other types, such as Date or Double, stay DBNull. For
	''' example, Integer 0 with PermiteCero False is sent as DBNull, while 5 is sent as 5.
	''' </summary>
	Public Shared Sub SetParameter(Comando As OracleCommand, ParameterName As String, ParameterDirection As ParameterDirection, OracleDbType As OracleDbType, Optional Value As Object = Nothing, Optional PermiteCero As Boolean = False)
		Try
			Dim Param As New OracleParameter
			Param = New OracleParameter
			Param.OracleDbType = OracleDbType
			Param.Direction = ParameterDirection
			Param.ParameterName = ParameterName
			Param.Value = DBNull.Value
			If Value IsNot Nothing Then
				If Value.GetType = GetType(Long) Then
					' PermiteCero True lets a real zero through instead of turning it into DBNull.
					If PermiteCero = True Then
						Param.Value = Value
					Else
						' Value is still typed Object here, so this comparison is late-bound.
						If Value <> 0 Then
							Param.Value = Value
						End If
					End If
				End If
				If Value.GetType = GetType(Integer) Then
					If PermiteCero = True Then
						Param.Value = Value
					Else
						If Value <> 0 Then
							Param.Value = Value
						End If
					End If
				End If
				If Value.GetType = GetType(Decimal) Then
					If PermiteCero = True Then
						Param.Value = Value
					Else
						If Value <> 0 Then
							Param.Value = Value
						End If
					End If
				End If
				If Value.GetType = GetType(String) Then
					If String.IsNullOrEmpty(Value) = False Then
						Param.Value = Value
					End If
				End If
			End If
			Comando.Parameters.Add(Param)
		Catch ex As Exception
			Throw ex
		End Try
	End Sub

End Class
