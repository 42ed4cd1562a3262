' ConvertToRecordset and TranslateType of Form_criaNET, in a module of their own so that form1 of
' quavinocubo (008), which builds cubes the same way, calls these too.
Module RecordsetADO

    ''''''''''''''''''''''''''''''''''''''''''''''''''
    '  CONVERTE DATA TABLE DO .NET EM ADO RECORD SET

    Public Function ConvertToRecordset(ByVal inTable As DataTable) As ADODB.Recordset

        ' Stays Nothing when any step below throws, so the caller gets Nothing after the message
        ' box rather than a partly filled recordset.
        Dim result As ADODB.Recordset = Nothing
        Dim ordinal As Integer = -1
        Dim errp As String = ""
        Try
            Dim rs As New ADODB.Recordset
            ' A client-side cursor lets the recordset be opened below without a connection,
            ' holding the rows in memory.
            rs.CursorLocation = ADODB.CursorLocationEnum.adUseClient


            Dim flds As ADODB.Fields = rs.Fields
            Dim columns = inTable.Columns

            For Each column As DataColumn In columns

                ' errp names the step in progress, so the error message shows which column failed,
                ' e.g. "ap= Total".
                errp = "ap= " + column.ColumnName

                ' Fields are appended while the recordset is still closed and in DataTable column
                ' order, so field i in the copy loop is column i. Example: a nullable Decimal
                ' column Total becomes field Total of type adCurrency with adFldIsNullable.
                flds.Append(column.ColumnName, TranslateType(column.DataType), column.MaxLength, IIf(column.AllowDBNull, ADODB.FieldAttributeEnum.adFldIsNullable, ADODB.FieldAttributeEnum.adFldUnspecified))


            Next
            ' Opening with no source or connection turns the appended fields into an empty,
            ' updatable in-memory recordset.
            rs.Open(, , ADODB.CursorTypeEnum.adOpenUnspecified, ADODB.LockTypeEnum.adLockOptimistic, 0)


            For Each row As DataRow In inTable.Rows

                rs.AddNew()

                For i As Integer = 0 To columns.Count - 1

                    ordinal = i
                    errp = "Rfields= " + Trim(CStr(ordinal)) + " " + columns(i).ColumnName

                    ' DBNull becomes Nothing so ADO stores a null. IIf evaluates both branches,
                    ' which does no harm here because reading row(i) changes nothing.
                    flds(i).Value = IIf(IsDBNull(row(i)), Nothing, row(i))


                Next
            Next

            result = rs

        Catch oops As Exception

            MessageBox.Show(Form.ActiveForm, "Erro ao converter:( " & Trim(errp) & ") " & oops.Message)

        End Try

        Return result


    End Function


    '''''''''''''''''''''''''''''''''''''''''
    ' TRANSLATES BETWEEN .NET AND ADO TYPES
    Public Function TranslateType(ByVal columnType As Type) As ADODB.DataTypeEnum

        Try

            ' Matching is on the full type name. Any type not listed, such as Guid, falls to Case
            ' Else and becomes adVarChar, as DateTime does, so dates travel as text.
            Select Case columnType.UnderlyingSystemType.ToString

                Case "System.Boolean"
                    Return ADODB.DataTypeEnum.adBoolean
                Case "System.Byte", "System.Byte[]"
                    Return ADODB.DataTypeEnum.adUnsignedTinyInt
                Case "System.Char"
                    Return ADODB.DataTypeEnum.adChar
                Case "System.DateTime"
                    Return ADODB.DataTypeEnum.adVarChar
                Case "System.Decimal"
                    Return ADODB.DataTypeEnum.adCurrency
                Case "System.Double"
                    Return ADODB.DataTypeEnum.adDouble
                Case "System.Int16"
                    Return ADODB.DataTypeEnum.adSmallInt
                Case "System.Int32"
                    Return ADODB.DataTypeEnum.adInteger
                Case "System.Int64"
                    Return ADODB.DataTypeEnum.adBigInt
                Case "System.SByte"
                    Return ADODB.DataTypeEnum.adTinyInt
                Case "System.Single"
                    Return ADODB.DataTypeEnum.adSingle
                Case "System.UInt16"
                    Return ADODB.DataTypeEnum.adUnsignedSmallInt
                Case "System.UInt32"
                    Return ADODB.DataTypeEnum.adUnsignedInt
                Case "System.UInt64"
                    Return ADODB.DataTypeEnum.adUnsignedBigInt
                Case "System.String", "System.TimeSpam"
                    Return ADODB.DataTypeEnum.adVarChar
                Case Else
                    Return ADODB.DataTypeEnum.adVarChar
            End Select

        Catch oops As Exception

            ' Reached when columnType is Nothing, since reading its UnderlyingSystemType then
            ' throws.
            Return ADODB.DataTypeEnum.adVarChar

        End Try

    End Function
End Module
