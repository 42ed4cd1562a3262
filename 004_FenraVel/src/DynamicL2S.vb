' Builds a LINQ to SQL entity object at run time from the shape of a query's result. GetStructure
' runs the query and returns the reader's schema table, one row per result column.
' GenerateLinqToSqlClass turns those rows into C# source for a mapped class that raises change
' notifications, and TxtToClass compiles that source in memory and creates an instance.
' L2SClassObject chains the three in that order, and GetStructure opens and closes the connection
' itself.
Imports System.CodeDom
Imports System.CodeDom.Compiler
Imports System.ComponentModel
Imports System.Data.Linq
Imports System.Data.Linq.Mapping

Public Class DynamicL2S
    ''' <summary>
    ''' Returns the new instance as Object, or Nothing when compilation fails; the class and mapped
    ''' table are always named "vendas_demo", whatever table the query reads.
    ''' </summary>
    Public Shared Function L2SClassObject(ByVal oconn As IDbConnection, query As String)
        Dim errormessage As String = ""
        If oconn Is Nothing Then
            errormessage = errormessage & "Invalid connection object" & vbNewLine
        End If
        If errormessage <> "" Then
            Throw New Exception(errormessage)
        End If

        Dim tabla = GetStructure(oconn, query)
        Return (TxtToClass(GenerateLinqToSqlClass("vendas_demo", tabla)))
    End Function

    ''' <summary>
    ''' DataRowComparer compares rows by field values, so rows with all fields equal collapse to the
    ''' first one; CopyToDataTable throws when dt has no rows.
    ''' </summary>
    Public Shared Function RemoveDuplicatesRecords(ByVal dt As DataTable) As DataTable

        Return dt.AsEnumerable().Distinct(DataRowComparer.Default).CopyToDataTable

    End Function


    ''' <summary>
    ''' Each schema row yields one private field, a Changing/Changed partial hook pair and one
    ''' mapped property, gathered in three builders so each kind lands in its own block of the
    ''' class.
    ''' </summary>
    Private Shared Function GenerateLinqToSqlClass(ByVal table As String, ByVal dt As DataTable) As String

        Dim DeclarationStr As New System.Text.StringBuilder("")
        Dim EventsDeclarationStr As New System.Text.StringBuilder("")
        Dim PropertiesStr As New System.Text.StringBuilder("")

        For Each dr As DataRow In dt.Rows

            Dim declaration As New System.Text.StringBuilder("")
            declaration.Append("private ")
            ' Only value types that allow nulls are wrapped: AllowDBNull True with System.Int32
            ' and ColumnName "Id" gives "private System.Nullable<System.Int32> _Id;", while
            ' System.String stays unwrapped because it already takes null.
            If dr("AllowDBNull").ToString() = "True" And DirectCast(dr("DataType"), Type).IsValueType Then
                declaration.Append("System.Nullable<")
            End If
            declaration.Append(dr("DataType").ToString())
            If dr("AllowDBNull").ToString() = "True" And DirectCast(dr("DataType"), Type).IsValueType Then
                declaration.Append(">")
            End If
            declaration.Append(" _")
            declaration.Append(dr("ColumnName").ToString())
            declaration.Append(";" & vbCrLf)
            DeclarationStr.Append(declaration.ToString())

            Dim changing As New System.Text.StringBuilder("")
            changing.Append("partial void On")
            changing.Append(dr("ColumnName").ToString())
            changing.Append("Changing(")
            If dr("AllowDBNull").ToString() = "True" And DirectCast(dr("DataType"), Type).IsValueType Then
                changing.Append("System.Nullable<")
            End If
            changing.Append(dr("DataType").ToString())
            If dr("AllowDBNull").ToString() = "True" And DirectCast(dr("DataType"), Type).IsValueType Then
                changing.Append(">")
            End If
            changing.Append(" value);" & vbCrLf)
            EventsDeclarationStr.Append(changing.ToString())

            Dim changed As New System.Text.StringBuilder("")
            changed.Append("partial void On")
            changed.Append(dr("ColumnName").ToString())
            changed.Append("Changed();" & vbCrLf)
            EventsDeclarationStr.Append(changed.ToString())

            ' Storage names the backing field so LINQ to SQL writes it directly; e.g. ColumnName
            ' "Id", DataTypeName "int", AllowDBNull False and IsKey True give
            ' ColumnAttribute(Storage = "_Id", DbType = "int NOT NULL", IsPrimaryKey = true).
            Dim sb As New System.Text.StringBuilder("")
            sb.Append("[global::System.Data.Linq.Mapping.ColumnAttribute(Storage = ""_")
            sb.Append(dr("ColumnName").ToString())
            sb.Append(""", DbType = """)
            sb.Append(dr("DataTypeName").ToString())
            ' DbType holds the column's database type name, with " NOT NULL" appended only when
            ' AllowDBNull is False.
            If dr("AllowDBNull").ToString() = "False" Then
                sb.Append(" NOT NULL")
            End If
            sb.Append("""")
            If dr("IsKey").ToString() = "True" Then
                sb.Append(", IsPrimaryKey = true")
            End If
            sb.Append(")]" & vbCrLf)
            sb.Append("public ")
            If dr("AllowDBNull").ToString() = "True" AndAlso DirectCast(dr("DataType"), Type).IsValueType Then
                sb.Append("System.Nullable<")
            End If
            sb.Append(dr("DataType").ToString())
            If dr("AllowDBNull").ToString() = "True" AndAlso DirectCast(dr("DataType"), Type).IsValueType Then
                sb.Append(">")
            End If
            sb.Append(" ")
            sb.Append(dr("ColumnName").ToString())
            sb.Append(vbCrLf)

            sb.Append("{" & vbCrLf)

            sb.Append("get" & vbCrLf)
            sb.Append("{" & vbCrLf)
            sb.Append("return this._")
            sb.Append(dr("ColumnName").ToString())
            sb.Append(";" & vbCrLf)
            sb.Append("}" & vbCrLf)

            ' The setter does nothing for an unchanged value; otherwise it calls the Changing
            ' hook, raises PropertyChanging, stores the value, raises PropertyChanged with the
            ' column name, then calls the Changed hook.
            sb.Append("set" & vbCrLf)
            sb.Append("{" & vbCrLf)
            sb.Append("if ((this._")
            sb.Append(dr("ColumnName").ToString())
            sb.Append(" != value))" & vbCrLf)
            sb.Append("{" & vbCrLf)
            sb.Append("this.On")
            sb.Append(dr("ColumnName").ToString())
            sb.Append("Changing(value);" & vbCrLf)
            sb.Append("this.SendPropertyChanging();" & vbCrLf)
            sb.Append("this._")
            sb.Append(dr("ColumnName").ToString())
            sb.Append(" = value;" & vbCrLf)
            sb.Append("this.SendPropertyChanged(""")
            sb.Append(dr("ColumnName").ToString())
            sb.Append(""");" & vbCrLf)
            sb.Append("this.On")
            sb.Append(dr("ColumnName").ToString())
            sb.Append("Changed();" & vbCrLf)
            sb.Append("}" & vbCrLf)
            sb.Append("}" & vbCrLf)
            sb.Append("}" & vbCrLf)
            PropertiesStr.Append(sb.ToString())

        Next


        Dim wholeClass As New System.Text.StringBuilder("")
        ' The table name serves as mapped table, class name and constructor name, so it has to be
        ' a valid C# identifier.
        wholeClass.Append("[global::System.Data.Linq.Mapping.TableAttribute(Name = """ & table & """)]" & vbCrLf)
        wholeClass.Append("public partial class " & table & " : INotifyPropertyChanging, INotifyPropertyChanged" & vbCrLf)
        wholeClass.Append("{" & vbCrLf)
        ' A single shared args object with an empty property name serves every PropertyChanging
        ' raise, so listeners are not told which property is changing.
        wholeClass.Append("private static PropertyChangingEventArgs emptyChangingEventArgs = new PropertyChangingEventArgs(String.Empty);" & vbCrLf)
        wholeClass.Append(DeclarationStr.ToString())
        wholeClass.Append("#region Extensibility Method Definitions" & vbCrLf)
        wholeClass.Append("partial void OnLoaded();" & vbCrLf)
        wholeClass.Append("partial void OnValidate(System.Data.Linq.ChangeAction action);" & vbCrLf)
        wholeClass.Append("partial void OnCreated();" & vbCrLf)
        wholeClass.Append(EventsDeclarationStr.ToString())
        wholeClass.Append("#endregion" & vbCrLf)
        wholeClass.Append("public " & table & "()" & vbCrLf)
        wholeClass.Append("{" & vbCrLf)
        wholeClass.Append("OnCreated();" & vbCrLf)
        wholeClass.Append("}" & vbCrLf)
        wholeClass.Append(PropertiesStr.ToString())
        wholeClass.Append("public event PropertyChangingEventHandler PropertyChanging;" & vbCrLf)
        wholeClass.Append("public event PropertyChangedEventHandler PropertyChanged;" & vbCrLf)
        wholeClass.Append("protected virtual void SendPropertyChanging()" & vbCrLf)
        wholeClass.Append("{" & vbCrLf)
        wholeClass.Append("if ((this.PropertyChanging != null))" & vbCrLf)
        wholeClass.Append("{" & vbCrLf)
        wholeClass.Append("this.PropertyChanging(this, emptyChangingEventArgs);" & vbCrLf)
        wholeClass.Append("}" & vbCrLf)
        wholeClass.Append("}" & vbCrLf)
        wholeClass.Append("protected virtual void SendPropertyChanged(String propertyName)" & vbCrLf)
        wholeClass.Append("{" & vbCrLf)
        wholeClass.Append("if ((this.PropertyChanged != null))" & vbCrLf)
        wholeClass.Append("{" & vbCrLf)
        wholeClass.Append("this.PropertyChanged(this, new PropertyChangedEventArgs(propertyName));" & vbCrLf)
        wholeClass.Append("}" & vbCrLf)
        wholeClass.Append("}" & vbCrLf)
        wholeClass.Append("}" & vbCrLf)

        Return (wholeClass.ToString())

    End Function

    Public Shared Function TxtToClass(code As String)
        Dim classname As String = ""
        Dim lines As String() = code.Split(vbCr)
        ' Splitting on vbCr leaves a leading vbLf on later lines, which the Trim calls strip;
        ' First throws if no line contains "class". E.g. "public partial class vendas_demo :
        ' INotifyPropertyChanging, ..." is cut at the colon, and its last space-separated word,
        ' "vendas_demo", becomes the name.
        Dim cname = lines.First(Function(r) r.Contains("class"))
        cname = cname.Split(":"c)(0)
        cname = cname.Trim()
        cname = cname.Split(" "c)(cname.Split(" "c).Length - 1)
        cname = cname.Trim()
        classname = cname
        Dim provider As ICodeCompiler
        provider = New Microsoft.CSharp.CSharpCodeProvider().CreateCompiler
        Dim cp As CompilerParameters = New CompilerParameters()
        ' Named in their files' case: Mono's compiler on Linux finds no "system.dll".
        cp.ReferencedAssemblies.Add("System.dll")
        cp.ReferencedAssemblies.Add("System.Xml.dll")
        cp.ReferencedAssemblies.Add("System.Data.dll")
        cp.ReferencedAssemblies.Add("System.Windows.Forms.dll")
        cp.ReferencedAssemblies.Add("System.Drawing.dll")
        cp.ReferencedAssemblies.Add("System.Core.dll")
        cp.ReferencedAssemblies.Add("System.Data.Linq.dll")
        cp.ReferencedAssemblies.Add("System.Xml.Linq.dll")
        ' Referencing the running assembly lets the compiled code use its types.
        cp.ReferencedAssemblies.Add(System.Reflection.Assembly.GetExecutingAssembly().Location)

        ' A library built in memory is loaded into the current process and reached through
        ' CompiledAssembly below.
        cp.CompilerOptions = "/t:library"
        cp.GenerateInMemory = True

        Dim sb As System.Text.StringBuilder = New _
            System.Text.StringBuilder("")

        ' These directives let the generated code name INotifyPropertyChanging,
        ' PropertyChangedEventArgs and String without namespaces; the cseval namespace wrapped
        ' around it is the prefix CreateInstance uses.
        sb.Append("using System;" & vbCrLf)
        sb.Append("using System.Xml;" & vbCrLf)
        sb.Append("using System.Data;" & vbCrLf)
        sb.Append("using System.Data.SqlClient;" & vbCrLf)
        sb.Append("using System.Windows.Forms;" & vbCrLf)
        sb.Append("using System.Drawing;" & vbCrLf)
        sb.Append("using System.Linq;" & vbCrLf)
        sb.Append("using System.ComponentModel;" & vbCrLf)
        sb.Append("namespace cseval{ " & vbCrLf)

        sb.Append(code)
        sb.Append("}" & vbCrLf)
        Dim results As CompilerResults =
            provider.CompileAssemblyFromSource(cp, sb.ToString())

        ' Errors also holds warnings, so any entry of either kind leads here; only the first one's
        ' text is written to the console.
        If results.Errors.Count > 0 Then
            Console.WriteLine(results.Errors(0).ErrorText)
            Return Nothing
        Else
            ' CreateInstance uses the class's public parameterless constructor, which runs the
            ' OnCreated hook.
            Return results.CompiledAssembly.
                CreateInstance(Convert.ToString("cseval.") & classname)

        End If
    End Function

    ''' <summary>
    ''' Returns one row per result column with ColumnName, DataType, AllowDBNull, DataTypeName and
    ''' IsKey, which GenerateLinqToSqlClass reads.
    ''' </summary>
    Private Shared Function GetStructure(ByVal oconn As IDbConnection, query As String) As DataTable
        Dim schemaTable As DataTable = Nothing

        ' Open sits outside the Try, so a failed Open propagates without reaching Close, while any
        ' failure after it still closes the connection.
        oconn.Open()
        Try
        Using ocmd As IDbCommand = oconn.CreateCommand()
            ocmd.CommandType = CommandType.Text
            ocmd.CommandText = query
            ' KeyInfo asks the provider for key information, which fills the IsKey column that
            ' decides IsPrimaryKey.
            Using reader As IDataReader = ocmd.ExecuteReader(Data.CommandBehavior.KeyInfo)
                schemaTable = reader.GetSchemaTable
                reader.Close()
            End Using
        End Using
        Finally
        oconn.Close()
        End Try
        Return schemaTable
    End Function
End Class
