' Stands in for ODP.NET (Oracle Data Provider for .NET) over PostgreSQL: the Entity Framework provider
' manifest. It reads the Oracle store types of ProviderManifest.xml and maps them to the model's types:
' number(1,0) Boolean, number(2..5,0) Int16, number(6..10,0) Int32, number(11..19,0) Int64, other
' numbers Decimal; varchar2, nvarchar2, char, clob String; date, timestamp DateTime; blob, raw Binary;
' float Decimal; binary_double Double; binary_float Single.

Namespace Oracle.DataAccess.Client

    Friend NotInheritable Class OracleProviderManifest
        Inherits DbXmlEnabledProviderManifest

        Friend Const Token As String = "11.2"

        Public Sub New()
            MyBase.New(ReadManifest())
        End Sub

        Private Shared Function ReadManifest() As System.Xml.XmlReader
            Dim stream As IO.Stream = GetType(OracleProviderManifest).Assembly.GetManifestResourceStream("Oracle.DataAccess.ProviderManifest.xml")
            Return System.Xml.XmlReader.Create(stream)
        End Function

        Private Shared Function Edm(kind As PrimitiveTypeKind) As PrimitiveType
            Return PrimitiveType.GetEdmPrimitiveType(kind)
        End Function

        ''' <summary>The value of a facet, or Nothing when it is missing, unbounded or not set.</summary>
        Friend Shared Function FacetValue(type As TypeUsage, name As String) As Object
            Dim facet As Facet = Nothing
            If type.Facets.TryGetValue(name, False, facet) AndAlso Not facet.IsUnbounded Then Return facet.Value
            Return Nothing
        End Function

        Public Overrides Function GetEdmType(storeType As TypeUsage) As TypeUsage
            Dim maxLength As Object = FacetValue(storeType, "MaxLength")
            Select Case storeType.EdmType.Name.ToLowerInvariant()
                Case "number"
                    Dim precision As Object = FacetValue(storeType, "Precision")
                    Dim scale As Object = FacetValue(storeType, "Scale")
                    If precision Is Nothing Then Return TypeUsage.CreateDecimalTypeUsage(Edm(PrimitiveTypeKind.Decimal))
                    Dim p As Byte = CByte(precision)
                    Dim s As Byte = If(scale Is Nothing, CByte(0), CByte(scale))
                    If s = 0 Then
                        If p = 1 Then Return TypeUsage.CreateDefaultTypeUsage(Edm(PrimitiveTypeKind.Boolean))
                        ' number(2,0) through number(5,0) all read as Int16 here, and GetStoreType
                        ' writes Byte as number(5,0). ODP.NET's default mapping gives Byte for
                        ' number(2,0) and number(3,0) and keeps Int16 for number(4,0) and
                        ' number(5,0).
                        If p <= 5 Then Return TypeUsage.CreateDefaultTypeUsage(Edm(PrimitiveTypeKind.Int16))
                        If p <= 10 Then Return TypeUsage.CreateDefaultTypeUsage(Edm(PrimitiveTypeKind.Int32))
                        If p <= 19 Then Return TypeUsage.CreateDefaultTypeUsage(Edm(PrimitiveTypeKind.Int64))
                    End If
                    Return TypeUsage.CreateDecimalTypeUsage(Edm(PrimitiveTypeKind.Decimal), p, s)
                Case "float"
                    Return TypeUsage.CreateDecimalTypeUsage(Edm(PrimitiveTypeKind.Decimal))
                Case "binary_double"
                    Return TypeUsage.CreateDefaultTypeUsage(Edm(PrimitiveTypeKind.Double))
                Case "binary_float"
                    Return TypeUsage.CreateDefaultTypeUsage(Edm(PrimitiveTypeKind.Single))
                Case "varchar2", "nvarchar2", "char"
                    Dim unicode As Boolean = storeType.EdmType.Name.ToLowerInvariant() = "nvarchar2"
                    Dim fixed As Boolean = storeType.EdmType.Name.ToLowerInvariant() = "char"
                    If maxLength Is Nothing Then Return TypeUsage.CreateStringTypeUsage(Edm(PrimitiveTypeKind.String), unicode, fixed)
                    Return TypeUsage.CreateStringTypeUsage(Edm(PrimitiveTypeKind.String), unicode, fixed, CInt(maxLength))
                Case "clob"
                    Return TypeUsage.CreateStringTypeUsage(Edm(PrimitiveTypeKind.String), False, False)
                Case "date", "timestamp"
                    Return TypeUsage.CreateDateTimeTypeUsage(Edm(PrimitiveTypeKind.DateTime), Nothing)
                Case "blob"
                    Return TypeUsage.CreateBinaryTypeUsage(Edm(PrimitiveTypeKind.Binary), False)
                Case "raw"
                    If maxLength Is Nothing Then Return TypeUsage.CreateBinaryTypeUsage(Edm(PrimitiveTypeKind.Binary), False)
                    Return TypeUsage.CreateBinaryTypeUsage(Edm(PrimitiveTypeKind.Binary), False, CInt(maxLength))
            End Select
            Throw New NotSupportedException("The store type " & storeType.EdmType.Name & " is not known.")
        End Function

        Public Overrides Function GetStoreType(edmType As TypeUsage) As TypeUsage
            Dim primitive As PrimitiveType = TryCast(edmType.EdmType, PrimitiveType)
            If primitive Is Nothing Then Throw New NotSupportedException("No store type for " & edmType.EdmType.Name & ".")
            Dim store As Dictionary(Of String, PrimitiveType) = StoreTypeNameToStorePrimitiveType
            Select Case primitive.PrimitiveTypeKind
                Case PrimitiveTypeKind.Boolean : Return TypeUsage.CreateDecimalTypeUsage(store("number"), 1, 0)
                Case PrimitiveTypeKind.Byte, PrimitiveTypeKind.SByte, PrimitiveTypeKind.Int16 : Return TypeUsage.CreateDecimalTypeUsage(store("number"), 5, 0)
                Case PrimitiveTypeKind.Int32 : Return TypeUsage.CreateDecimalTypeUsage(store("number"), 10, 0)
                Case PrimitiveTypeKind.Int64 : Return TypeUsage.CreateDecimalTypeUsage(store("number"), 19, 0)
                Case PrimitiveTypeKind.Decimal
                    Dim precision As Object = FacetValue(edmType, "Precision")
                    Dim scale As Object = FacetValue(edmType, "Scale")
                    If precision Is Nothing Then Return TypeUsage.CreateDecimalTypeUsage(store("number"))
                    Return TypeUsage.CreateDecimalTypeUsage(store("number"), CByte(precision), If(scale Is Nothing, CByte(0), CByte(scale)))
                Case PrimitiveTypeKind.Double : Return TypeUsage.CreateDefaultTypeUsage(store("binary_double"))
                Case PrimitiveTypeKind.Single : Return TypeUsage.CreateDefaultTypeUsage(store("binary_float"))
                Case PrimitiveTypeKind.String
                    Dim maxLength As Object = FacetValue(edmType, "MaxLength")
                    Dim unicode As Object = FacetValue(edmType, "Unicode")
                    Dim name As String = If(unicode IsNot Nothing AndAlso CBool(unicode), "nvarchar2", "varchar2")
                    Dim limit As Integer = If(name = "nvarchar2", 2000, 4000)
                    If maxLength Is Nothing OrElse CInt(maxLength) > limit Then Return TypeUsage.CreateStringTypeUsage(store("clob"), False, False)
                    Return TypeUsage.CreateStringTypeUsage(store(name), name = "nvarchar2", False, CInt(maxLength))
                Case PrimitiveTypeKind.DateTime : Return TypeUsage.CreateDefaultTypeUsage(store("date"))
                Case PrimitiveTypeKind.Binary
                    Dim maxLength As Object = FacetValue(edmType, "MaxLength")
                    If maxLength Is Nothing OrElse CInt(maxLength) > 2000 Then Return TypeUsage.CreateBinaryTypeUsage(store("blob"), False)
                    Return TypeUsage.CreateBinaryTypeUsage(store("raw"), False, CInt(maxLength))
            End Select
            Throw New NotSupportedException("No store type for " & primitive.PrimitiveTypeKind.ToString() & ".")
        End Function

        Protected Overrides Function GetDbInformation(informationType As String) As System.Xml.XmlReader
            ' Every information request throws here. So the store schema definition and mapping,
            ' which the real provider returns for reading a database's schema into a model, are
            ' not available.
            Throw New System.Data.Entity.Core.ProviderIncompatibleException("The provider has no " & informationType & ".")
        End Function

        Public Overrides Function SupportsEscapingLikeArgument(ByRef escapeCharacter As Char) As Boolean
            escapeCharacter = "\"c
            Return True
        End Function

        Public Overrides Function EscapeLikeArgument(argument As String) As String
            Return argument.Replace("\", "\\").Replace("%", "\%").Replace("_", "\_")
        End Function

    End Class

End Namespace
