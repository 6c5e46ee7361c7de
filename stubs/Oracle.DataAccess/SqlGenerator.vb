' Stands in for ODP.NET (Oracle Data Provider for .NET) over PostgreSQL: writes the PostgreSQL text
' for Entity Framework's command trees. Every identifier is quoted in lower case (the tables, columns
' and functions were created unquoted). Queries become SELECT statements, nested where a step needs
' its own level; inserts, updates and deletes take their values as parameters and return the
' columns Entity Framework asks for; a function import calls the stored procedure schema.name.
Namespace Oracle.DataAccess.Client

    Friend NotInheritable Class SqlGenerator

        ' How the rows of one FROM item are reached: a table or subquery alias with its columns by
        ' property name, or (for a join) a row of such items by binding name.
        Private MustInherit Class Symbol
        End Class

        Private NotInheritable Class TableSymbol
            Inherits Symbol
            Public ReadOnly [Alias] As String
            Public ReadOnly Columns As New List(Of KeyValuePair(Of String, String))
            Public Sub New(tableAlias As String)
                [Alias] = tableAlias
            End Sub
            Public Function Column(propertyName As String) As String
                For Each c In Columns
                    If c.Key = propertyName Then Return Quote(Me.Alias) & "." & Quote(c.Value)
                Next
                Throw New NotSupportedException("No column for " & propertyName & ".")
            End Function
        End Class

        Private NotInheritable Class RowSymbol
            Inherits Symbol
            Public ReadOnly Members As New List(Of KeyValuePair(Of String, Symbol))
        End Class

        ' One SELECT statement being built, or (FixedText) one already written out.
        Private NotInheritable Class Statement
            Public SelectList As List(Of String)
            Public Columns As List(Of KeyValuePair(Of String, String))
            Public From As String
            Public ReadOnly Where As New List(Of String)
            Public GroupBy As List(Of String)
            Public OrderBy As List(Of String)
            Public Limit As String
            Public Offset As String
            Public Sym As Symbol
            Public FixedText As String

            Public ReadOnly Property IsProjected As Boolean
                Get
                    Return SelectList IsNot Nothing OrElse FixedText IsNot Nothing
                End Get
            End Property

            Public ReadOnly Property IsBare As Boolean
                Get
                    Return Not IsProjected AndAlso Where.Count = 0 AndAlso GroupBy Is Nothing AndAlso
                        OrderBy Is Nothing AndAlso Limit Is Nothing AndAlso Offset Is Nothing AndAlso From IsNot Nothing
                End Get
            End Property

            Public ReadOnly Property IsPaged As Boolean
                Get
                    Return Limit IsNot Nothing OrElse Offset IsNot Nothing
                End Get
            End Property

            Public Function Sql() As String
                If FixedText IsNot Nothing Then Return FixedText
                Dim sb As New StringBuilder("SELECT ")
                sb.Append(If(SelectList Is Nothing, "*", String.Join(", ", SelectList)))
                If From IsNot Nothing Then sb.Append(" FROM ").Append(From)
                If Where.Count > 0 Then sb.Append(" WHERE ").Append(String.Join(" AND ", Where))
                If GroupBy IsNot Nothing AndAlso GroupBy.Count > 0 Then sb.Append(" GROUP BY ").Append(String.Join(", ", GroupBy))
                If OrderBy IsNot Nothing Then sb.Append(" ORDER BY ").Append(String.Join(", ", OrderBy))
                If Limit IsNot Nothing Then sb.Append(" LIMIT ").Append(Limit)
                If Offset IsNot Nothing Then sb.Append(" OFFSET ").Append(Offset)
                Return sb.ToString()
            End Function
        End Class

        Private ReadOnly _manifest As OracleProviderManifest
        Private ReadOnly _command As New OracleCommand()
        Private ReadOnly _vars As New Dictionary(Of String, Symbol)
        Private _aliasCount As Integer
        ' Modification commands take their values as parameters instead of literals.
        Private _constantsAsParameters As Boolean

        Private Sub New(manifest As OracleProviderManifest)
            _manifest = manifest
            _command.BindByName = True
        End Sub

        ''' <summary>The command, with its parameters, that carries out the tree.</summary>
        Friend Shared Function CreateCommand(manifest As OracleProviderManifest, tree As DbCommandTree) As OracleCommand
            Dim g As New SqlGenerator(manifest)
            Dim cmd As OracleCommand = g._command
            If TypeOf tree Is DbQueryCommandTree Then
                g.AddTreeParameters(tree)
                Dim query As DbExpression = DirectCast(tree, DbQueryCommandTree).Query
                cmd.CommandText = g.EnsureProjected(g.Query(query), ElementType(query.ResultType)).Sql()
            ElseIf TypeOf tree Is DbInsertCommandTree Then
                g._constantsAsParameters = True
                cmd.CommandText = g.Insert(DirectCast(tree, DbInsertCommandTree))
            ElseIf TypeOf tree Is DbUpdateCommandTree Then
                g._constantsAsParameters = True
                cmd.CommandText = g.Update(DirectCast(tree, DbUpdateCommandTree))
            ElseIf TypeOf tree Is DbDeleteCommandTree Then
                g._constantsAsParameters = True
                cmd.CommandText = g.Delete(DirectCast(tree, DbDeleteCommandTree))
            ElseIf TypeOf tree Is DbFunctionCommandTree Then
                g.FunctionCall(DirectCast(tree, DbFunctionCommandTree))
            Else
                Throw New NotSupportedException("Command tree " & tree.GetType().Name & " is not supported.")
            End If
            Return cmd
        End Function

        Private Shared Function Quote(name As String) As String
            Return """" & name.ToLowerInvariant().Replace("""", """""") & """"
        End Function

        Private Function NewAlias() As String
            _aliasCount += 1
            Return "t" & _aliasCount
        End Function

        Private Shared Function ElementType(collectionType As TypeUsage) As EdmType
            Return DirectCast(collectionType.EdmType, CollectionType).TypeUsage.EdmType
        End Function

        Private Shared Function Members(type As EdmType) As IEnumerable(Of EdmMember)
            If TypeOf type Is StructuralType Then Return DirectCast(type, StructuralType).Members
            Throw New NotSupportedException("Rows of " & type.Name & " are not supported.")
        End Function

        ' "schema"."table" from the store model's Schema and Table (the set name when no Table is
        ' given), or the defining query in parentheses.
        Private Shared Function TableName(target As EntitySetBase) As String
            If Not String.IsNullOrEmpty(target.DefiningQuery) Then Return "(" & target.DefiningQuery & ")"
            Dim table As String = If(String.IsNullOrEmpty(target.Table), target.Name, target.Table)
            Return If(String.IsNullOrEmpty(target.Schema), "", Quote(target.Schema) & ".") & Quote(table)
        End Function

        ' "schema"."name" of a function of the store model.
        Private Shared Function FunctionName(fn As EdmFunction) As String
            Dim name As String = If(String.IsNullOrEmpty(fn.StoreFunctionNameAttribute), fn.Name, fn.StoreFunctionNameAttribute)
            Return If(String.IsNullOrEmpty(fn.Schema), "", Quote(fn.Schema) & ".") & Quote(name)
        End Function

        Private Function PrimitiveKind(type As TypeUsage) As PrimitiveTypeKind
            Dim primitive As PrimitiveType = TryCast(type.EdmType, PrimitiveType)
            If primitive Is Nothing Then Throw New NotSupportedException("Type " & type.EdmType.Name & " is not a primitive type.")
            If primitive.NamespaceName = "Edm" Then Return primitive.PrimitiveTypeKind
            Return DirectCast(_manifest.GetEdmType(type).EdmType, PrimitiveType).PrimitiveTypeKind
        End Function

        Private Function PgType(type As TypeUsage) As String
            Select Case PrimitiveKind(type)
                Case PrimitiveTypeKind.Boolean : Return "boolean"
                Case PrimitiveTypeKind.Byte, PrimitiveTypeKind.SByte, PrimitiveTypeKind.Int16 : Return "int2"
                Case PrimitiveTypeKind.Int32 : Return "int4"
                Case PrimitiveTypeKind.Int64 : Return "int8"
                Case PrimitiveTypeKind.Decimal : Return "numeric"
                Case PrimitiveTypeKind.Double : Return "float8"
                Case PrimitiveTypeKind.Single : Return "float4"
                Case PrimitiveTypeKind.String : Return "varchar"
                Case PrimitiveTypeKind.DateTime : Return "timestamp"
                Case PrimitiveTypeKind.DateTimeOffset : Return "timestamptz"
                Case PrimitiveTypeKind.Time : Return "time"
                Case PrimitiveTypeKind.Guid : Return "uuid"
                Case PrimitiveTypeKind.Binary : Return "bytea"
            End Select
            Throw New NotSupportedException("Type " & type.EdmType.Name & " is not supported.")
        End Function

        Private Function DbTypeOf(type As TypeUsage) As DbType
            Select Case PrimitiveKind(type)
                Case PrimitiveTypeKind.Boolean : Return DbType.Boolean
                Case PrimitiveTypeKind.Byte, PrimitiveTypeKind.SByte, PrimitiveTypeKind.Int16 : Return DbType.Int16
                Case PrimitiveTypeKind.Int32 : Return DbType.Int32
                Case PrimitiveTypeKind.Int64 : Return DbType.Int64
                Case PrimitiveTypeKind.Decimal : Return DbType.Decimal
                Case PrimitiveTypeKind.Double : Return DbType.Double
                Case PrimitiveTypeKind.Single : Return DbType.Single
                Case PrimitiveTypeKind.DateTime : Return DbType.DateTime
                Case PrimitiveTypeKind.DateTimeOffset : Return DbType.DateTimeOffset
                Case PrimitiveTypeKind.Time : Return DbType.Time
                Case PrimitiveTypeKind.Guid : Return DbType.Guid
                Case PrimitiveTypeKind.Binary : Return DbType.Binary
                Case Else : Return DbType.String
            End Select
        End Function

        Private Sub AddTreeParameters(tree As DbCommandTree)
            For Each p In tree.Parameters
                _command.Parameters.Add(New OracleParameter() With {.ParameterName = p.Key, .DbType = DbTypeOf(p.Value)})
            Next
        End Sub

        Private Sub Bind(name As String, sym As Symbol)
            _vars(name) = sym
        End Sub

        ' ---------------------------------------------------------------------------------------
        ' Relational expressions

        Private Function Query(e As DbExpression) As Statement
            Select Case e.ExpressionKind
                Case DbExpressionKind.Scan
                    Dim scan As DbScanExpression = DirectCast(e, DbScanExpression)
                    Dim tableAlias As String = NewAlias()
                    Dim sym As New TableSymbol(tableAlias)
                    For Each m As EdmMember In Members(scan.Target.ElementType)
                        sym.Columns.Add(New KeyValuePair(Of String, String)(m.Name, m.Name.ToLowerInvariant()))
                    Next
                    Return New Statement() With {.From = TableName(scan.Target) & " AS " & Quote(tableAlias), .Sym = sym}

                Case DbExpressionKind.Filter
                    Dim f As DbFilterExpression = DirectCast(e, DbFilterExpression)
                    Dim s As Statement = Input(f.Input, Function(x) x.IsProjected OrElse x.IsPaged OrElse x.GroupBy IsNot Nothing)
                    s.Where.Add(Scalar(f.Predicate))
                    Return s

                Case DbExpressionKind.Project
                    Dim p As DbProjectExpression = DirectCast(e, DbProjectExpression)
                    Dim s As Statement = Input(p.Input, Function(x) x.IsProjected)
                    Project(s, p.Projection)
                    Return s

                Case DbExpressionKind.Sort
                    Dim sort As DbSortExpression = DirectCast(e, DbSortExpression)
                    Dim s As Statement = Input(sort.Input, Function(x) x.IsProjected OrElse x.IsPaged)
                    s.OrderBy = SortKeys(sort.SortOrder)
                    Return s

                Case DbExpressionKind.Skip
                    Dim skip As DbSkipExpression = DirectCast(e, DbSkipExpression)
                    Dim s As Statement = Input(skip.Input, Function(x) x.IsProjected OrElse x.IsPaged)
                    s.OrderBy = SortKeys(skip.SortOrder)
                    s.Offset = Scalar(skip.Count)
                    Return s

                Case DbExpressionKind.Limit
                    Dim limit As DbLimitExpression = DirectCast(e, DbLimitExpression)
                    Dim s As Statement = Query(limit.Argument)
                    If s.Limit IsNot Nothing OrElse s.FixedText IsNot Nothing Then s = Wrap(s)
                    s.Limit = Scalar(limit.Limit)
                    Return s

                Case DbExpressionKind.InnerJoin, DbExpressionKind.LeftOuterJoin, DbExpressionKind.FullOuterJoin
                    Dim j As DbJoinExpression = DirectCast(e, DbJoinExpression)
                    Dim row As New RowSymbol()
                    Dim left As String = FromItem(j.Left, row)
                    Dim right As String = FromItem(j.Right, row)
                    Dim word As String = If(e.ExpressionKind = DbExpressionKind.InnerJoin, " INNER JOIN ",
                        If(e.ExpressionKind = DbExpressionKind.LeftOuterJoin, " LEFT OUTER JOIN ", " FULL OUTER JOIN "))
                    Return New Statement() With {.From = left & word & right & " ON " & Scalar(j.JoinCondition), .Sym = row}

                Case DbExpressionKind.GroupBy
                    Return GroupBy(DirectCast(e, DbGroupByExpression))

                Case DbExpressionKind.NewInstance
                    ' A collection written out: the single row under a query for one value, such as Any().
                    Dim n As DbNewInstanceExpression = DirectCast(e, DbNewInstanceExpression)
                    If n.Arguments.Count <> 1 Then Throw New NotSupportedException("Only a one-row collection is supported.")
                    Dim s As New Statement()
                    Project(s, n.Arguments(0))
                    Return New Statement() With {.FixedText = s.Sql(), .Columns = s.Columns}
            End Select
            ' Any other relational kind throws here, among them Distinct and UnionAll, which come
            ' from LINQ Distinct and Concat. ODP.NET's provider writes SQL for both.
            Throw New NotSupportedException("Expression " & e.ExpressionKind.ToString() & " is not supported.")
        End Function

        ' The statement of a binding's input, nested one level down when needsOwnLevel says the
        ' next step can't be added to it; the binding's name then refers to its rows.
        Private Function Input(b As DbExpressionBinding, needsOwnLevel As Func(Of Statement, Boolean)) As Statement
            Dim s As Statement = Query(b.Expression)
            If needsOwnLevel(s) Then s = Wrap(s)
            Bind(b.VariableName, s.Sym)
            Return s
        End Function

        ' A FROM item for a join or apply: the table itself, a parenthesized join, or a subquery.
        Private Function FromItem(b As DbExpressionBinding, row As RowSymbol) As String
            Dim s As Statement = Query(b.Expression)
            Dim text As String
            If s.IsBare Then
                text = If(TypeOf s.Sym Is RowSymbol, "(" & s.From & ")", s.From)
            Else
                s = Wrap(s)
                text = s.From
            End If
            Bind(b.VariableName, s.Sym)
            row.Members.Add(New KeyValuePair(Of String, Symbol)(b.VariableName, s.Sym))
            Return text
        End Function

        ' SELECT * FROM (s) AS tN. A statement without a select list gets one first, so that every
        ' column has a name of its own.
        Private Function Wrap(s As Statement) As Statement
            Dim outerAlias As String = NewAlias()
            Dim sym As Symbol
            If s.IsProjected Then
                Dim t As New TableSymbol(outerAlias)
                t.Columns.AddRange(s.Columns)
                sym = t
            Else
                s.SelectList = New List(Of String)
                s.Columns = New List(Of KeyValuePair(Of String, String))
                sym = Flatten(s.Sym, outerAlias, s, New HashSet(Of String))
            End If
            Return New Statement() With {.From = "(" & s.Sql() & ") AS " & Quote(outerAlias), .Sym = sym}
        End Function

        Private Shared Function Flatten(sym As Symbol, outerAlias As String, s As Statement, taken As HashSet(Of String)) As Symbol
            If TypeOf sym Is TableSymbol Then
                Dim t As TableSymbol = DirectCast(sym, TableSymbol)
                Dim result As New TableSymbol(outerAlias)
                For Each c In t.Columns
                    Dim name As String = c.Value
                    Dim n As Integer = 1
                    While taken.Contains(name)
                        n += 1
                        name = c.Value & "_" & n
                    End While
                    taken.Add(name)
                    s.SelectList.Add(Quote(t.Alias) & "." & Quote(c.Value) & " AS " & Quote(name))
                    s.Columns.Add(New KeyValuePair(Of String, String)(c.Key, name))
                    result.Columns.Add(New KeyValuePair(Of String, String)(c.Key, name))
                Next
                Return result
            End If
            Dim rowResult As New RowSymbol()
            For Each m In DirectCast(sym, RowSymbol).Members
                rowResult.Members.Add(New KeyValuePair(Of String, Symbol)(m.Key, Flatten(m.Value, outerAlias, s, taken)))
            Next
            Return rowResult
        End Function

        ' Gives the statement a select list with the type's members in their order, as the reader
        ' of a query result expects.
        Private Function EnsureProjected(s As Statement, type As EdmType) As Statement
            If s.IsProjected Then Return s
            Dim t As TableSymbol = TryCast(s.Sym, TableSymbol)
            If t Is Nothing Then Throw New NotSupportedException("A result of nested rows is not supported.")
            s.SelectList = New List(Of String)
            s.Columns = New List(Of KeyValuePair(Of String, String))
            For Each m As EdmMember In Members(type)
                s.SelectList.Add(t.Column(m.Name) & " AS " & Quote(m.Name))
                s.Columns.Add(New KeyValuePair(Of String, String)(m.Name, m.Name.ToLowerInvariant()))
            Next
            Return s
        End Function

        Private Sub Project(s As Statement, projection As DbExpression)
            s.SelectList = New List(Of String)
            s.Columns = New List(Of KeyValuePair(Of String, String))
            If projection.ExpressionKind = DbExpressionKind.NewInstance AndAlso TypeOf projection.ResultType.EdmType Is RowType Then
                Dim n As DbNewInstanceExpression = DirectCast(projection, DbNewInstanceExpression)
                Dim row As RowType = DirectCast(projection.ResultType.EdmType, RowType)
                For i As Integer = 0 To n.Arguments.Count - 1
                    AddColumn(s, row.Properties(i).Name, Scalar(n.Arguments(i)))
                Next
            Else
                AddColumn(s, "C1", Scalar(projection))
            End If
        End Sub

        Private Shared Sub AddColumn(s As Statement, propertyName As String, sql As String)
            Dim name As String = propertyName.ToLowerInvariant()
            Dim n As Integer = 1
            While s.Columns.Any(Function(c) c.Value = name)
                n += 1
                name = propertyName.ToLowerInvariant() & "_" & n
            End While
            s.SelectList.Add(sql & " AS " & Quote(name))
            s.Columns.Add(New KeyValuePair(Of String, String)(propertyName, name))
        End Sub

        Private Function SortKeys(clauses As IList(Of DbSortClause)) As List(Of String)
            Dim keys As New List(Of String)
            For Each c As DbSortClause In clauses
                keys.Add(Scalar(c.Expression) & If(c.Ascending, " ASC", " DESC"))
            Next
            Return keys
        End Function

        Private Function GroupBy(g As DbGroupByExpression) As Statement
            Dim s As Statement = Query(g.Input.Expression)
            If s.IsProjected OrElse s.IsPaged OrElse s.GroupBy IsNot Nothing OrElse s.OrderBy IsNot Nothing Then s = Wrap(s)
            Bind(g.Input.VariableName, s.Sym)
            Bind(g.Input.GroupVariableName, s.Sym)
            Dim row As RowType = DirectCast(ElementType(g.ResultType), RowType)
            s.SelectList = New List(Of String)
            s.Columns = New List(Of KeyValuePair(Of String, String))
            s.GroupBy = New List(Of String)
            For i As Integer = 0 To g.Keys.Count - 1
                Dim key As String = Scalar(g.Keys(i))
                s.GroupBy.Add(key)
                AddColumn(s, row.Properties(i).Name, key)
            Next
            For i As Integer = 0 To g.Aggregates.Count - 1
                Dim a As DbFunctionAggregate = TryCast(g.Aggregates(i), DbFunctionAggregate)
                If a Is Nothing Then Throw New NotSupportedException("Group aggregates are not supported.")
                Dim name As String
                Select Case a.Function.Name
                    Case "Count", "BigCount" : name = "count"
                    Case "Sum", "Min", "Max", "Avg" : name = a.Function.Name.ToLowerInvariant()
                    Case Else : Throw New NotSupportedException("Aggregate " & a.Function.Name & " is not supported.")
                End Select
                Dim args As String = String.Join(", ", a.Arguments.Select(Function(x) Scalar(x)))
                AddColumn(s, row.Properties(g.Keys.Count + i).Name,
                    "CAST(" & name & "(" & If(a.Distinct, "DISTINCT ", "") & args & ") AS " & PgType(a.ResultType) & ")")
            Next
            Return s
        End Function

        ' ---------------------------------------------------------------------------------------
        ' Scalar expressions

        Private Function Scalar(e As DbExpression) As String
            Select Case e.ExpressionKind
                Case DbExpressionKind.Constant
                    Dim c As DbConstantExpression = DirectCast(e, DbConstantExpression)
                    If _constantsAsParameters Then Return AddParameter(c.Value, c.ResultType)
                    Return Literal(c.Value)
                Case DbExpressionKind.Null
                    Return "CAST(NULL AS " & PgType(e.ResultType) & ")"
                Case DbExpressionKind.ParameterReference
                    Return ":" & DirectCast(e, DbParameterReferenceExpression).ParameterName
                Case DbExpressionKind.Property
                    Dim target As Object = PropertyTarget(DirectCast(e, DbPropertyExpression))
                    If TypeOf target Is String Then Return DirectCast(target, String)
                    Throw New NotSupportedException("A whole row in a scalar place is not supported.")
                Case DbExpressionKind.Equals : Return Binary(e, " = ")
                Case DbExpressionKind.NotEquals : Return Binary(e, " <> ")
                Case DbExpressionKind.LessThan : Return Binary(e, " < ")
                Case DbExpressionKind.LessThanOrEquals : Return Binary(e, " <= ")
                Case DbExpressionKind.GreaterThan : Return Binary(e, " > ")
                Case DbExpressionKind.GreaterThanOrEquals : Return Binary(e, " >= ")
                Case DbExpressionKind.And : Return Binary(e, " AND ")
                Case DbExpressionKind.Or : Return Binary(e, " OR ")
                Case DbExpressionKind.Not
                    Return "(NOT " & Scalar(DirectCast(e, DbNotExpression).Argument) & ")"
                Case DbExpressionKind.IsNull
                    Return "(" & Scalar(DirectCast(e, DbIsNullExpression).Argument) & " IS NULL)"
                Case DbExpressionKind.Like
                    Dim l As DbLikeExpression = DirectCast(e, DbLikeExpression)
                    Dim escape As String = If(l.Escape.ExpressionKind = DbExpressionKind.Null, "", " ESCAPE " & Scalar(l.Escape))
                    Return "(" & Scalar(l.Argument) & " LIKE " & Scalar(l.Pattern) & escape & ")"
                Case DbExpressionKind.Plus, DbExpressionKind.Minus, DbExpressionKind.Multiply, DbExpressionKind.Divide, DbExpressionKind.Modulo
                    Dim a As DbArithmeticExpression = DirectCast(e, DbArithmeticExpression)
                    Dim op As String = If(e.ExpressionKind = DbExpressionKind.Plus, " + ", If(e.ExpressionKind = DbExpressionKind.Minus, " - ",
                        If(e.ExpressionKind = DbExpressionKind.Multiply, " * ", If(e.ExpressionKind = DbExpressionKind.Divide, " / ", " % "))))
                    Return "(" & Scalar(a.Arguments(0)) & op & Scalar(a.Arguments(1)) & ")"
                Case DbExpressionKind.UnaryMinus
                    Return "(-" & Scalar(DirectCast(e, DbArithmeticExpression).Arguments(0)) & ")"
                Case DbExpressionKind.Case
                    Dim c As DbCaseExpression = DirectCast(e, DbCaseExpression)
                    Dim sb As New StringBuilder("CASE")
                    For i As Integer = 0 To c.When.Count - 1
                        sb.Append(" WHEN ").Append(Scalar(c.When(i))).Append(" THEN ").Append(Scalar(c.Then(i)))
                    Next
                    sb.Append(" ELSE ").Append(Scalar(c.Else)).Append(" END")
                    Return sb.ToString()
                Case DbExpressionKind.Cast
                    Return "CAST(" & Scalar(DirectCast(e, DbCastExpression).Argument) & " AS " & PgType(e.ResultType) & ")"
                Case DbExpressionKind.Function
                    Return FunctionSql(DirectCast(e, DbFunctionExpression))
                Case DbExpressionKind.IsEmpty
                    Return "(NOT EXISTS (" & Query(DirectCast(e, DbIsEmptyExpression).Argument).Sql() & "))"
            End Select
            Throw New NotSupportedException("Expression " & e.ExpressionKind.ToString() & " is not supported.")
        End Function

        Private Function Binary(e As DbExpression, op As String) As String
            Dim b As DbBinaryExpression = DirectCast(e, DbBinaryExpression)
            Return "(" & Scalar(b.Left) & op & Scalar(b.Right) & ")"
        End Function

        ' The column a property refers to, or the row symbol when the property is itself a row.
        Private Function PropertyTarget(p As DbPropertyExpression) As Object
            Dim owner As Symbol
            If p.Instance.ExpressionKind = DbExpressionKind.VariableReference Then
                owner = _vars(DirectCast(p.Instance, DbVariableReferenceExpression).VariableName)
            ElseIf p.Instance.ExpressionKind = DbExpressionKind.Property Then
                owner = TryCast(PropertyTarget(DirectCast(p.Instance, DbPropertyExpression)), Symbol)
            Else
                Throw New NotSupportedException("A property of " & p.Instance.ExpressionKind.ToString() & " is not supported.")
            End If
            If TypeOf owner Is RowSymbol Then
                For Each m In DirectCast(owner, RowSymbol).Members
                    If m.Key = p.Property.Name Then Return m.Value
                Next
                Throw New NotSupportedException("No member " & p.Property.Name & ".")
            End If
            Return DirectCast(owner, TableSymbol).Column(p.Property.Name)
        End Function

        Private Shared Function Literal(value As Object) As String
            Dim inv As CultureInfo = CultureInfo.InvariantCulture
            Select Case True
                ' An empty string stays '' here, and PostgreSQL keeps it as an empty string.
                ' Oracle reads '' as NULL, so Name = '' matches no rows there but matches empty
                ' names here. Parameters take the other path: OracleParameter.ToNpgsql turns an
                ' empty string into NULL.
                Case TypeOf value Is String : Return "'" & DirectCast(value, String).Replace("'", "''") & "'"
                Case TypeOf value Is Boolean : Return If(DirectCast(value, Boolean), "TRUE", "FALSE")
                Case TypeOf value Is Integer : Return DirectCast(value, Integer).ToString(inv)
                Case TypeOf value Is Short, TypeOf value Is Byte, TypeOf value Is SByte : Return "CAST(" & Convert.ToString(value, inv) & " AS int2)"
                Case TypeOf value Is Long : Return "CAST(" & DirectCast(value, Long).ToString(inv) & " AS int8)"
                Case TypeOf value Is Decimal : Return "CAST(" & DirectCast(value, Decimal).ToString(inv) & " AS numeric)"
                Case TypeOf value Is Double : Return "CAST('" & DirectCast(value, Double).ToString("R", inv) & "' AS float8)"
                Case TypeOf value Is Single : Return "CAST('" & DirectCast(value, Single).ToString("R", inv) & "' AS float4)"
                Case TypeOf value Is Date : Return "TIMESTAMP '" & DirectCast(value, Date).ToString("yyyy-MM-dd HH:mm:ss.ffffff", inv) & "'"
                Case TypeOf value Is Guid : Return "CAST('" & value.ToString() & "' AS uuid)"
                Case TypeOf value Is Byte() : Return "CAST('\x" & BitConverter.ToString(DirectCast(value, Byte())).Replace("-", "") & "' AS bytea)"
            End Select
            Throw New NotSupportedException("A constant of type " & value.GetType().Name & " is not supported.")
        End Function

        Private Function AddParameter(value As Object, type As TypeUsage) As String
            Dim name As String = "p" & _command.Parameters.Count
            _command.Parameters.Add(New OracleParameter() With {.ParameterName = name, .DbType = DbTypeOf(type), .Value = If(value, DBNull.Value)})
            Return ":" & name
        End Function

        ' The argument with LIKE's wildcards and escape character escaped by a backslash.
        Private Shared Function LikeEscaped(argument As String) As String
            Return "replace(replace(replace(" & argument & ", '\', '\\'), '%', '\%'), '_', '\_')"
        End Function

        Private Function FunctionSql(f As DbFunctionExpression) As String
            Dim args As List(Of String) = f.Arguments.Select(Function(a) Scalar(a)).ToList()
            Dim fn As EdmFunction = f.Function
            If fn.NamespaceName = "Edm" Then
                Select Case fn.Name
                    Case "ToLower" : Return "lower(" & args(0) & ")"
                    Case "ToUpper" : Return "upper(" & args(0) & ")"
                    Case "Trim" : Return "btrim(" & args(0) & ")"
                    Case "Length" : Return "CAST(length(" & args(0) & ") AS int4)"
                    Case "Substring" : Return "substr(" & args(0) & ", " & args(1) & ", " & args(2) & ")"
                    ' PostgreSQL's || yields NULL when either side is NULL, so a NULL column
                    ' joined with 'x' gives NULL here. Oracle's || treats NULL as an empty string
                    ' and gives 'x' under ODP.NET.
                    Case "Concat" : Return "(" & args(0) & " || " & args(1) & ")"
                    Case "IndexOf" : Return "strpos(" & args(1) & ", " & args(0) & ")"
                    Case "Contains" : Return "(" & args(0) & " LIKE '%' || " & LikeEscaped(args(1)) & " || '%' ESCAPE '\')"
                    Case "StartsWith" : Return "(" & args(0) & " LIKE " & LikeEscaped(args(1)) & " || '%' ESCAPE '\')"
                    Case "EndsWith" : Return "(" & args(0) & " LIKE '%' || " & LikeEscaped(args(1)) & " ESCAPE '\')"
                End Select
                ' Canonical functions beyond the ten above, such as Abs, Round, Year or Replace,
                ' throw here. ODP.NET's provider translates these into Oracle SQL.
                Throw New NotSupportedException("Function " & fn.FullName & " is not supported.")
            End If
            ' A function of the store model: schema.name(arguments).
            Return FunctionName(fn) & "(" & String.Join(", ", args) & ")"
        End Function

        ' ---------------------------------------------------------------------------------------
        ' Modification and function commands

        Private Function Target(b As DbExpressionBinding, ByRef table As String) As TableSymbol
            Dim scan As DbScanExpression = DirectCast(b.Expression, DbScanExpression)
            Dim tableAlias As String = NewAlias()
            Dim sym As New TableSymbol(tableAlias)
            For Each m As EdmMember In Members(scan.Target.ElementType)
                sym.Columns.Add(New KeyValuePair(Of String, String)(m.Name, m.Name.ToLowerInvariant()))
            Next
            Bind(b.VariableName, sym)
            table = TableName(scan.Target) & " AS " & Quote(tableAlias)
            Return sym
        End Function

        Private Shared Function SetColumn(clause As DbModificationClause) As String
            Return Quote(DirectCast(DirectCast(clause, DbSetClause).Property, DbPropertyExpression).Property.Name)
        End Function

        ' RETURNING the columns Entity Framework reads back, under its own names.
        Private Function Returning(e As DbExpression) As String
            If e Is Nothing Then Return ""
            Dim n As DbNewInstanceExpression = DirectCast(e, DbNewInstanceExpression)
            Dim row As RowType = DirectCast(e.ResultType.EdmType, RowType)
            Dim names As New Dictionary(Of String, String)
            Dim items As New List(Of String)
            For i As Integer = 0 To n.Arguments.Count - 1
                Dim name As String = row.Properties(i).Name
                items.Add(Scalar(n.Arguments(i)) & " AS " & Quote(name))
                names(name.ToLowerInvariant()) = name
            Next
            _command.ColumnNames = names
            Return " RETURNING " & String.Join(", ", items)
        End Function

        Private Function Insert(tree As DbInsertCommandTree) As String
            Dim table As String = Nothing
            Target(tree.Target, table)
            Dim sql As New StringBuilder("INSERT INTO " & table)
            If tree.SetClauses.Count = 0 Then
                sql.Append(" DEFAULT VALUES")
            Else
                sql.Append(" (").Append(String.Join(", ", tree.SetClauses.Select(Function(c) SetColumn(c)))).Append(") VALUES (")
                sql.Append(String.Join(", ", tree.SetClauses.Select(Function(c) Scalar(DirectCast(c, DbSetClause).Value)))).Append(")")
            End If
            sql.Append(Returning(tree.Returning))
            Return sql.ToString()
        End Function

        Private Function Update(tree As DbUpdateCommandTree) As String
            Dim table As String = Nothing
            Dim sym As TableSymbol = Target(tree.Target, table)
            Dim sets As New List(Of String)
            For Each c As DbModificationClause In tree.SetClauses
                sets.Add(SetColumn(c) & " = " & Scalar(DirectCast(c, DbSetClause).Value))
            Next
            If sets.Count = 0 Then
                ' Nothing to change but columns to read back: a no-op assignment keeps the statement valid.
                sets.Add(Quote(sym.Columns(0).Value) & " = " & sym.Column(sym.Columns(0).Key))
            End If
            Return "UPDATE " & table & " SET " & String.Join(", ", sets) & " WHERE " & Scalar(tree.Predicate) & Returning(tree.Returning)
        End Function

        Private Function Delete(tree As DbDeleteCommandTree) As String
            Dim table As String = Nothing
            Target(tree.Target, table)
            Return "DELETE FROM " & table & " WHERE " & Scalar(tree.Predicate)
        End Function

        ' A function import: the store function schema.name as a stored procedure, its parameters
        ' by name with the direction the store model gives them.
        Private Sub FunctionCall(tree As DbFunctionCommandTree)
            Dim fn As EdmFunction = tree.EdmFunction
            If Not String.IsNullOrEmpty(fn.CommandTextAttribute) Then
                _command.CommandText = fn.CommandTextAttribute
            Else
                _command.CommandType = CommandType.StoredProcedure
                _command.CommandText = FunctionName(fn)
            End If
            For Each p As FunctionParameter In fn.Parameters
                Dim direction As ParameterDirection
                Select Case p.Mode
                    Case ParameterMode.Out : direction = ParameterDirection.Output
                    Case ParameterMode.InOut : direction = ParameterDirection.InputOutput
                    Case ParameterMode.ReturnValue : direction = ParameterDirection.ReturnValue
                    Case Else : direction = ParameterDirection.Input
                End Select
                _command.Parameters.Add(New OracleParameter() With {.ParameterName = p.Name, .DbType = DbTypeOf(p.TypeUsage), .Direction = direction})
            Next
        End Sub

    End Class

End Namespace
