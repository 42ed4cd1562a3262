' Turns the result columns of an SQL query into a live object. The query is run only for its
' schema, a C# entity class with LINQ to SQL mapping attributes and change-notifying properties is
' built as text from that schema, and the text is compiled in memory and instantiated.
' L2SClassObject drives the chain GetStructure, then GenerateLinqToSqlClass, then TxtToClass, and
' passes only the schema table and the source string between the steps. TxtToClass is also public
' and accepts other C# class source. RemoveDuplicatesRecords stands apart and drops rows that
' repeat an earlier row.
Imports System.Xml
Imports System.Data.SqlClient
Imports System.Text
Imports System.ComponentModel
Imports System.Reflection

Public Class DynamicL2S

    ''' <summary>
    ''' Returns an instance of the generated class, or Nothing when the generated source fails to
    ''' compile. The connection is opened and closed inside GetStructure.
    ''' </summary>
    Public Shared Function L2SClassObject(ByVal oconn As IDbConnection, ByVal query As String) As Object

        Dim ClienteCode As String
        Dim dt As DataTable
        Dim msg As String = ""
        If oconn Is Nothing Then
            msg &= "Invalid connection object" & vbCrLf
        End If
        ' Messages are gathered first so that every failed check is reported in one exception; the
        ' null connection is the only check made.
        If msg <> "" Then
            Throw New Exception(msg)
        End If
        dt = GetStructure(oconn, query)
        ' The class and table name is fixed to "vendas_demo" whatever the query reads from.
        ClienteCode = GenerateLinqToSqlClass("vendas_demo", dt)
        L2SClassObject = TxtToClass(ClienteCode)

    End Function
    ''' <summary>
    ''' DataRowComparer compares rows by their column values, so only rows whose every value matches
    ''' an earlier row are removed. CopyToDataTable throws when the sequence is empty, so an input
    ''' table with no rows fails here.
    ''' </summary>
    Public Shared Function RemoveDuplicatesRecords(ByVal dt As DataTable) As DataTable
        Dim eliminarrepetidos As IEnumerable(Of DataRow)
        Dim objdatatable As DataTable
        eliminarrepetidos = dt.AsEnumerable().Distinct(DataRowComparer.Default)
        objdatatable = eliminarrepetidos.CopyToDataTable
        Return objdatatable
    End Function
    ''' <summary>
    ''' Builds one C# class from the schema table, with one row per result column. Fields,
    ''' partial-method declarations and properties go into three separate builders so they can be
    ''' emitted as grouped sections in the order the class is laid out.
    ''' </summary>
    Private Shared Function GenerateLinqToSqlClass(ByVal table As String, ByVal dt As DataTable) As String

        Dim properties = New StringBuilder("")
        Dim eventos = New StringBuilder("")
        Dim declarations = New StringBuilder("")

        For Each r As DataRow In dt.Rows

            ' Private field
            Dim field = New StringBuilder("")
            field.Append("private ")
            ' Only value types get the Nullable wrapper, because reference types already accept
            ' null. For example, a nullable System.Int32 column "Id" gives "private
            ' System.Nullable<System.Int32> _Id;", while a nullable System.String column "Nome"
            ' gives "private System.String _Nome;".
            If r("AllowDBNull").ToString = "True" And CType(r("DataType"), Type).IsValueType Then field.Append("System.Nullable<")
            field.Append(r("DataType").ToString)
            If r("AllowDBNull").ToString = "True" And CType(r("DataType"), Type).IsValueType Then field.Append(">")
            field.Append(" _")
            field.Append(r("ColumnName").ToString)
            field.Append(";" & vbCrLf)

            properties.Append(field.ToString())

            ' Changing event definition
            Dim changing = New StringBuilder("")
            ' Each column gets a pair of partial hooks. C# drops calls to partial methods that
            ' have no implementation, so they cost nothing unless another part of the class
            ' supplies them.
            changing.Append("partial void On")
            changing.Append(r("ColumnName").ToString)
            changing.Append("Changing(")
            If r("AllowDBNull").ToString = "True" And CType(r("DataType"), Type).IsValueType Then changing.Append("System.Nullable<")
            changing.Append(r("DataType").ToString)
            If r("AllowDBNull").ToString = "True" And CType(r("DataType"), Type).IsValueType Then changing.Append(">")
            changing.Append(" value);" & vbCrLf)
            eventos.Append(changing.ToString)

            ' Changed event definition
            Dim changed = New StringBuilder("")
            changed.Append("partial void On")
            changed.Append(r("ColumnName").ToString)
            changed.Append("Changed();" & vbCrLf)
            eventos.Append(changed.ToString)

            Dim prop = New StringBuilder("")

            ' Linq Column attribute
            prop.Append("[global::System.Data.Linq.Mapping.ColumnAttribute(Storage = ""_")
            prop.Append(r("ColumnName").ToString)
            prop.Append(""", DbType = """)
            prop.Append(r("DataTypeName").ToString)
            ' DataTypeName is the provider's type name (for example "int"), so a non-nullable int
            ' column gives DbType = "int NOT NULL".
            If r("AllowDBNull").ToString = "False" Then prop.Append(" NOT NULL")
            prop.Append("""")

            ' Add primary key attribute
            If r("IsKey").ToString = "True" Then prop.Append(", IsPrimaryKey = true")

            prop.Append(")]" & vbCrLf)

            ' Public property
            prop.Append("public ")
            If r("AllowDBNull").ToString = "True" AndAlso CType(r("DataType"), Type).IsValueType Then prop.Append("System.Nullable<")
            prop.Append(r("DataType").ToString)
            If r("AllowDBNull").ToString = "True" AndAlso CType(r("DataType"), Type).IsValueType Then prop.Append(">")
            prop.Append(" ")
            prop.Append(r("ColumnName").ToString)
            prop.Append(vbCrLf)

            prop.Append("{" & vbCrLf)
            prop.Append("get" & vbCrLf)
            prop.Append("{" & vbCrLf)
            prop.Append("return this._")
            prop.Append(r("ColumnName").ToString)
            prop.Append(";" & vbCrLf)
            prop.Append("}" & vbCrLf)

            prop.Append("set" & vbCrLf)
            prop.Append("{" & vbCrLf)
            ' The setter only acts when the value actually differs. The order inside is: the
            ' Changing hook, then the PropertyChanging event, then the assignment, then
            ' PropertyChanged with the column name, then the Changed hook.
            prop.Append("if ((this._")
            prop.Append(r("ColumnName").ToString)
            prop.Append(" != value))" & vbCrLf)
            prop.Append("{" & vbCrLf)
            prop.Append("this.On")
            prop.Append(r("ColumnName").ToString)
            prop.Append("Changing(value);" & vbCrLf)
            prop.Append("this.SendPropertyChanging();" & vbCrLf)
            prop.Append("this._")
            prop.Append(r("ColumnName").ToString)
            prop.Append(" = value;" & vbCrLf)

            prop.Append("this.SendPropertyChanged(""")
            prop.Append(r("ColumnName").ToString)
            prop.Append(""");" & vbCrLf)
            prop.Append("this.On")
            prop.Append(r("ColumnName").ToString)
            prop.Append("Changed();" & vbCrLf)
            prop.Append("}" & vbCrLf)
            prop.Append("}" & vbCrLf)
            prop.Append("}" & vbCrLf)

            declarations.Append(prop.ToString)
        Next

        Dim ClienteCode As StringBuilder = New StringBuilder("")
        ' The table argument becomes both the mapped table name and the class name. TxtToClass
        ' later recovers the class name from the line written just after this one.
        ClienteCode.Append("[global::System.Data.Linq.Mapping.TableAttribute(Name = """ & table & """)]" & vbCrLf)
        ClienteCode.Append("public partial class " & table & " : INotifyPropertyChanging, INotifyPropertyChanged" & vbCrLf)
        ClienteCode.Append("{" & vbCrLf)
        ' A single static args object is reused for every PropertyChanging event, since
        ' SendPropertyChanging passes no property name.
        ClienteCode.Append("private static PropertyChangingEventArgs emptyChangingEventArgs = new PropertyChangingEventArgs(String.Empty);" & vbCrLf)

        ClienteCode.Append(properties.ToString)
        ClienteCode.Append("#region Extensibility Method Definitions" & vbCrLf)
        ClienteCode.Append("partial void OnLoaded();" & vbCrLf)
        ClienteCode.Append("partial void OnValidate(System.Data.Linq.ChangeAction action);" & vbCrLf)
        ClienteCode.Append("partial void OnCreated();" & vbCrLf)
        ClienteCode.Append(eventos.ToString)
        ClienteCode.Append("#endregion" & vbCrLf)

        ' The public parameterless constructor is what CreateInstance in TxtToClass calls.
        ClienteCode.Append("public " & table & "()" & vbCrLf)
        ClienteCode.Append("{" & vbCrLf)
        ClienteCode.Append("OnCreated();" & vbCrLf)
        ClienteCode.Append("}" & vbCrLf)

        ClienteCode.Append(declarations.ToString)

        ClienteCode.Append("public event PropertyChangingEventHandler PropertyChanging;" & vbCrLf)
        ClienteCode.Append("public event PropertyChangedEventHandler PropertyChanged;" & vbCrLf)
        ClienteCode.Append("protected virtual void SendPropertyChanging()" & vbCrLf)
        ClienteCode.Append("{" & vbCrLf)
        ClienteCode.Append("if ((this.PropertyChanging != null))" & vbCrLf)
        ClienteCode.Append("{" & vbCrLf)
        ClienteCode.Append("this.PropertyChanging(this, emptyChangingEventArgs);" & vbCrLf)
        ClienteCode.Append("}" & vbCrLf)
        ClienteCode.Append("}" & vbCrLf)
        ClienteCode.Append("protected virtual void SendPropertyChanged(String propertyName)" & vbCrLf)
        ClienteCode.Append("{" & vbCrLf)
        ClienteCode.Append("if ((this.PropertyChanged != null))" & vbCrLf)
        ClienteCode.Append("{" & vbCrLf)
        ClienteCode.Append("this.PropertyChanged(this, new PropertyChangedEventArgs(propertyName));" & vbCrLf)
        ClienteCode.Append("}" & vbCrLf)
        ClienteCode.Append("}" & vbCrLf)


        ClienteCode.Append("}" & vbCrLf)

        Return ClienteCode.ToString

    End Function

    ''' <summary>
    ''' Returns an instance of the first class declared in code, or Nothing if compilation reports
    ''' any error.
    ''' </summary>
    Public Shared Function TxtToClass(ByVal code As String) As Object
        Dim classname As String = ""
        Dim valor As String
        valor = code
        Dim provider As Microsoft.CSharp.CSharpCodeProvider
        Dim compiler As System.CodeDom.Compiler.ICodeCompiler
        Dim CompilerParams As System.CodeDom.Compiler.CompilerParameters
        Dim Results As System.CodeDom.Compiler.CompilerResults
        Dim CompiledAssembly As Assembly
        Dim Compiledobject As Object
        Dim FinalCode As StringBuilder
        Dim obj1, obj2 As Object
        ' Takes the first CR-separated line containing "class". For the generated source,
        ' "\npublic partial class vendas_demo : INotifyPropertyChanging, ..." is cut at ':',
        ' trimmed to "public partial class vendas_demo", and its last space-separated word gives
        ' "vendas_demo". First throws if no line contains "class".
        obj1 = valor.Split(ControlChars.Cr).First(Function(r) r.Contains("class"))
        obj2 = obj1
        obj2 = obj2.Split(":"c)(0)
        obj2 = obj2.Trim
        obj2 = obj2.Split(" "c)(obj2.Split(" "c).Length - 1)
        obj2 = obj2.Trim
        classname = CStr(obj2)

        'Create the provider and retrieve the compiler
        'We are going to generate C#
        provider = New Microsoft.CSharp.CSharpCodeProvider
        compiler = CType(provider.CreateCompiler, System.CodeDom.Compiler.ICodeCompiler)

        'Add the references
        ' Named in their files' case: Mono's compiler on Linux finds no "system.dll".
        CompilerParams = New System.CodeDom.Compiler.CompilerParameters
        CompilerParams.ReferencedAssemblies.Add("System.dll")
        CompilerParams.ReferencedAssemblies.Add("System.Xml.dll")
        CompilerParams.ReferencedAssemblies.Add("System.Data.dll")
        CompilerParams.ReferencedAssemblies.Add("System.Windows.Forms.dll")
        CompilerParams.ReferencedAssemblies.Add("System.Drawing.dll")
        CompilerParams.ReferencedAssemblies.Add("System.Core.dll")
        CompilerParams.ReferencedAssemblies.Add("System.Data.Linq.dll")
        CompilerParams.ReferencedAssemblies.Add("System.Xml.Linq.dll")

        'This is THIS assembly
        CompilerParams.ReferencedAssemblies.Add(System.Reflection.Assembly.GetExecutingAssembly().Location)

        'Set the target type to a library
        'The default is to an .exe file, but we want an assembly
        'so we can later use CreateInstance
        CompilerParams.CompilerOptions = "/t:library"

        'We don't need to create the output in the file system
        'we'll work happily in memory
        CompilerParams.GenerateInMemory = True

        'We use the current code to compile and work in memory
        FinalCode = New StringBuilder("")
        FinalCode.Append("using System;" & vbCrLf)
        FinalCode.Append("using System.Xml;" & vbCrLf)
        FinalCode.Append("using System.Data;" & vbCrLf)
        FinalCode.Append("using System.Data.SqlClient;" & vbCrLf)
        FinalCode.Append("using System.Windows.Forms;" & vbCrLf)
        FinalCode.Append("using System.Drawing;" & vbCrLf)
        FinalCode.Append("using System.Linq;" & vbCrLf)
        FinalCode.Append("using System.ComponentModel;" & vbCrLf)
        ' Wrapping the source in the cseval namespace is why the type is looked up as "cseval."
        ' plus the class name at the end.
        FinalCode.Append("namespace cseval{ " & vbCrLf)
        FinalCode.Append(code)
        FinalCode.Append("}" & vbCrLf)

        Results = compiler.CompileAssemblyFromSource(CompilerParams, FinalCode.ToString())

        ' Only the first error text is written to the console. The caller gets Nothing with no
        ' exception.
        If (Results.Errors.Count > 0) Then
            Console.WriteLine(Results.Errors.Item(0).ErrorText)
            Return Nothing

        End If
        'Get the assembly
        CompiledAssembly = Results.CompiledAssembly

        ' CreateInstance returns Nothing if no type with that exact name exists in the compiled
        ' assembly.
        Compiledobject = CompiledAssembly.CreateInstance(Convert.ToString("cseval.") & classname)
        TxtToClass = Compiledobject

    End Function

    ''' <summary>
    ''' Runs the query only to read its result-set schema and returns the schema table that
    ''' GenerateLinqToSqlClass iterates over. The connection is closed on return whatever happens in
    ''' between.
    ''' </summary>
    Private Shared Function GetStructure(ByVal oconn As IDbConnection, ByVal query As String) As DataTable

        Dim [structure] As DataTable = Nothing

        ' Open sits outside the Try, so if it throws, the Finally close is not reached.
        oconn.Open()

        Try
        Using ocmd As IDbCommand = oconn.CreateCommand
            ocmd.CommandType = CommandType.Text
            ocmd.CommandText = query

            ' KeyInfo asks the provider to add key columns and IsKey information to the schema
            ' table.
            Using reader As IDataReader = ocmd.ExecuteReader(CommandBehavior.KeyInfo)
                ' DataType holds a Type whose ToString is the full name, e.g. "System.Int32". The
                ' IsValueType checks and the generated type names depend on that.
                [structure] = reader.GetSchemaTable
                reader.Close()
            End Using
        End Using
        Finally
        ' Closing in Finally releases the connection even when the command or the reader throws.
        oconn.Close()
        End Try

        GetStructure = [structure]

    End Function

End Class
