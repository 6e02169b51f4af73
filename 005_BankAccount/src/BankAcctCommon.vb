Imports System.Reflection
Imports System.Text.RegularExpressions
Imports VelvoTix.CommonClasses
Imports System.Globalization
Imports System.Xml
Imports System.Threading

Public Module BankAcctCommon
    'Format for the Bank QuickBook Statement import
    Public Enum QIFDateFormat
        ''' <summary>
        ''' The values are explicit, so stored or compared numbers keep their meaning even if the
        ''' members are reordered.
        ''' </summary>
        LOCAL = 0
        US = 1
        UK = 2
        SA = 3
    End Enum
    Public Class InvalidAccountException : Inherits ApplicationException
        Public Sub New()
            MyBase.New("QuickBooks Account does not exist.")
        End Sub
    End Class
    Public Class EmptyFileException : Inherits ApplicationException
        Public Sub New()
            MyBase.New("The import File is empty.")
        End Sub
    End Class

    ''' <summary>
    ''' Scans the "Formats" subfolder of every given path and lists each matching format file with
    ''' its full path and display name. A missing folder is skipped. Files with the same name in two
    ''' paths are both listed.
    ''' </summary>
    Public Function GetCSVExcelFormats(filepath() As String, ByVal prefix As String) As TranMappings.ExcelCSVMappingFilesDataTable
        Logger.log.Debug("Enter:" & MethodBase.GetCurrentMethod.Name)
        Dim excelFiles = New TranMappings.ExcelCSVMappingFilesDataTable
        For Each path In filepath
            Dim folderFiles = path & "\Formats"
            Logger.log.Info("Checking folder for formats: " & folderFiles)

            Dim dirInfo As IO.DirectoryInfo
            dirInfo = New IO.DirectoryInfo(folderFiles)
            If dirInfo.Exists Then
                Dim fileName As String
                For Each File In dirInfo.GetFiles(prefix & "*.evretix")
                    ' The comparison is case-sensitive, so a file ending in ".EVRETIX" matches the
                    ' search pattern but is skipped here.
                    If File.Extension.Equals(".evretix") Then
                        'Get the file name
                        fileName = File.Name.Remove(File.Name.Length - 6)
                        'Remove the prefix from the format name
                        If (Not String.IsNullOrEmpty(prefix) And prefix <> "*") Then
                            ' A "*" prefix is a wildcard in the search pattern and has no literal
                            ' text to strip.
                            fileName = fileName.Substring(prefix.Length())
                        End If
                        'Remove the _ character to replace for a blank (white space)
                        fileName = fileName.Replace("_", " ")
                        'Add the file name, excluding the extension, to the table.
                        excelFiles.AddExcelCSVMappingFilesRow(File.FullName(), fileName.Trim())
                    End If
                Next
            End If
        Next
        Logger.log.Debug("Exit:" & MethodBase.GetCurrentMethod.Name)
        Return excelFiles
    End Function

    ''' <summary>
    ''' Maps one import row onto banktran, one format row at a time and in table order. Any failing
    ''' column, or an empty TranDate, sets banktran to Nothing and stops, so the caller must check
    ''' for Nothing before using the row. Only the caller's reference is cleared; a row already
    ''' added to a table stays there.
    ''' </summary>
    Public Sub SetGenericQBData(ByRef banktran As DataRow, ByVal importrow As DataRow, ByVal excelformat As TranMappings.ExcelCSVMappingDataTable)
        Logger.log.Debug("Enter:" & MethodBase.GetCurrentMethod.Name)

        Dim blnReverseAmount As Boolean = False
        Dim blnRulesApplied As Boolean = False
        Dim columnnbr As Integer
        Try

            'Add data to each required column for the row
            For Each formatrow As TranMappings.ExcelCSVMappingRow In excelformat.Rows
                Try
                    ' Rows with a MappingName are file-level settings read elsewhere. Column rows
                    ' without a ColumnName are ignored.
                    If (String.IsNullOrEmpty(formatrow("MappingName").ToString) And Not String.IsNullOrEmpty(formatrow("ColumnName").ToString)) Then
                        Dim separator As String = ""
                        Dim arrcolumnnames() As String = formatrow("ColumnName").ToString.Split(",")
                        If formatrow("QBItemName").Equals("Debit Indicator") Then
                            blnReverseAmount = False
                            blnRulesApplied = True
                            Dim indicators() As String = formatrow("Value").ToString.Split(",")
                            ' Several comma-separated indicators are compared exactly and
                            ' case-sensitively. The first match marks the row as a debit.
                            If indicators.Length > 1 Then
                                For Each indicator In indicators
                                    columnnbr = Integer.Parse(arrcolumnnames(0).Substring(1)) - 1
                                    If indicator.Equals(importrow(columnnbr).ToString) Then
                                        blnReverseAmount = True
                                        Exit For
                                    End If
                                Next
                            Else
                                columnnbr = Integer.Parse(arrcolumnnames(0).Substring(1)) - 1
                                ' With a single indicator, the cell only has to occur somewhere
                                ' inside Value. Value "DR" therefore flags the cells "D", "R" and
                                ' "DR", and also an empty cell, since every string contains the
                                ' empty string.
                                If formatrow("Value").ToString.Contains(importrow(columnnbr).ToString) Then
                                    blnReverseAmount = True
                                Else
                                    blnReverseAmount = False
                                End If
                            End If
                        Else
                            'Validate the column name contains an array of columns to combine
                            If arrcolumnnames.Length > 1 Then
                                ' For SUM, Value holds one operator per listed column, in the same
                                ' order. ADD adds the column, DELETE subtracts it, and any other
                                ' word skips it. If Value has fewer entries than there are
                                ' columns, the index fails and the whole row is dropped.
                                If formatrow("DataType").ToString = "SUM" Then
                                    Dim [Operator]() As String = formatrow("Value").ToString.Split(",")
                                    Dim amt As Decimal
                                    amt = 0D
                                    For i = 0 To arrcolumnnames.Length - 1
                                        If [Operator](i).ToUpper = "ADD" Then
                                            ' Here the cell is looked up by column name, not by
                                            ' the "cN" number. The names in ColumnName must be
                                            ' real column names of the import table. Quotes,
                                            ' commas and "$" are stripped first, so "$1,234.50"
                                            ' adds 1234.50. NumberStyles.Any also reads "(12.00)"
                                            ' as -12.
                                            amt += Decimal.Parse(importrow(arrcolumnnames(i)).ToString.Replace("'", "").Replace(",", "").Replace("$", ""), NumberStyles.Any)
                                        ElseIf [Operator](i).ToUpper = "DELETE" Then
                                            amt -= Decimal.Parse(importrow(arrcolumnnames(i)).ToString.Replace("'", "").Replace(",", "").Replace("$", ""), NumberStyles.Any)
                                        End If
                                    Next
                                    banktran(formatrow("QBItemName").ToString()) = amt
                                Else
                                    separator = ""
                                    'Get any text that will be used to prefix the data in the new QBTran row.
                                    If (Not IsDBNull(formatrow("Prefix")) AndAlso Not String.IsNullOrEmpty(formatrow("Prefix"))) Then
                                        separator = formatrow("Prefix")
                                    End If
                                    For Each columnname In arrcolumnnames
                                        'Get the column number of the file to be parsed by subtracting 1 to the name of  
                                        'the column (c1 = column 1 in file).
                                        columnnbr = Integer.Parse(columnname.Substring(1)) - 1
                                        'Validate the number of columns in the file do not exceed the name of the column.
                                        If columnnbr <= importrow.Table.Columns.Count - 1 Then
                                            If Not String.IsNullOrEmpty(importrow(columnnbr).ToString) Then
                                                'Check for a separator character in the format. If none is present add the column data
                                                'as it was doing originally.
                                                If Not IsDBNull(formatrow("Separator")) Then
                                                    If formatrow("Separator").ToString.Length = 0 Then
                                                        separator = separator & importrow(columnnbr).ToString & " "
                                                    ElseIf formatrow("Separator").ToString = "BLANK" Then
                                                        separator += importrow(columnnbr).ToString
                                                    Else
                                                        separator = separator & importrow(columnnbr).ToString & formatrow("Separator").ToString
                                                    End If
                                                Else
                                                    separator = separator & importrow(columnnbr).ToString & ":"
                                                End If
                                            End If
                                        End If
                                    Next
                                    'Remove the extra : at the end
                                    If separator.Length > 1 Then
                                        If Not IsDBNull(formatrow("Separator")) Then
                                            If formatrow("Separator").ToString.Length > 0 Then
                                                If formatrow("Separator").ToString = "BLANK" Then
                                                    separator = separator
                                                Else
                                                    separator = separator.Remove(separator.Length() - formatrow("Separator").ToString.Length)
                                                End If
                                            Else
                                                separator = separator.Trim
                                            End If
                                        Else
                                            separator = separator.Remove(separator.Length - 1)
                                        End If
                                    End If
                                    If Not String.IsNullOrEmpty(formatrow("MaxLength").ToString) Then
                                        If separator.Length > CInt(formatrow("MaxLength")) Then
                                            ' "Right" keeps the tail of the text: "ACCT-00012345"
                                            ' with MaxLength 8 becomes "00012345". Any other Value
                                            ' keeps the head.
                                            If formatrow("Value").ToString.Equals("Right") Then
                                                'Get the right number of characters up to the maximum.
                                                separator = separator.Substring(separator.Length - CInt(formatrow("MaxLength")), formatrow("MaxLength"))
                                            Else
                                                'Truncate it to the maximum length and asign it to the TRANS row.
                                                separator = separator.Substring(0, formatrow("MaxLength"))
                                            End If
                                        End If
                                    End If
                                    ' Apostrophes are removed after truncation, so the stored text
                                    ' may end up shorter than MaxLength.
                                    banktran(formatrow("QBItemName").ToString()) = separator.Replace("'", "")
                                End If
                            Else
                                'Get the column number of the file to be parsed by subtracting 1 to the name of  
                                'the column (c1 = column 1 in file).
                                columnnbr = Integer.Parse(arrcolumnnames(0).Substring(1)) - 1
                                'Validate the number of columns in the file do not exceed the name of the column.
                                If columnnbr <= importrow.Table.Columns.Count - 1 Then
                                    If Not String.IsNullOrEmpty(importrow(columnnbr).ToString) Then
                                        Dim dt As String
                                        'We need to validate the type of data to add to the new TRANS rows. If a type is
                                        'selected in the mapping format, we assign the specific data value to this row
                                        'entry.
                                        If String.IsNullOrEmpty(formatrow("DataType").ToString) Then
                                            dt = "String"
                                        Else
                                            dt = formatrow("DataType").ToString
                                        End If
                                        Select Case dt
                                            Case "Boolean"

                                                ' When Value is set, the result is True only if the
                                                ' cell equals Value exactly. Otherwise Boolean.Parse
                                                ' accepts only "True" or "False", in any case, and
                                                ' any other text drops the row.
                                                If Not String.IsNullOrEmpty(formatrow("Value")) Then
                                                    banktran(formatrow("QBItemName").ToString()) = importrow(columnnbr).ToString.Replace("'", "").Equals(formatrow("Value").ToString)
                                                Else
                                                    banktran(formatrow("QBItemName").ToString()) = Boolean.Parse(importrow(columnnbr).ToString.Replace("'", ""))
                                                End If
                                            ' Like every single-column type, a Constant is
                                            ' assigned only when its source cell is non-empty. The
                                            ' column named in ColumnName must exist and hold a
                                            ' value for the constant to appear.
                                            Case "Constant"
                                                banktran(formatrow("QBItemName").ToString()) = formatrow("Value").ToString
                                            Case "Regex"
                                                ' Value is a pattern whose matches are removed:
                                                ' "[^0-9]" turns "CHK #1042" into "1042". An invalid
                                                ' pattern throws and drops the row.
                                                banktran(formatrow("QBItemName").ToString()) = Regex.Replace(importrow(columnnbr).ToString, formatrow("Value").ToString, "")
                                                If Not String.IsNullOrEmpty(formatrow("MaxLength").ToString) Then
                                                    If banktran(formatrow("QBItemName").ToString()).ToString.Length > CInt(formatrow("MaxLength")) Then
                                                        banktran(formatrow("QBItemName").ToString()) = banktran(formatrow("QBItemName").ToString()).ToString.Substring(0, formatrow("MaxLength"))
                                                    End If
                                                End If

                                            Case "String"
                                                banktran(formatrow("QBItemName").ToString()) = importrow(columnnbr).ToString.Replace("'", "")
                                                ' The prefix is added before truncation and counts
                                                ' toward MaxLength. With prefix "REF ", value
                                                ' "123456789" and MaxLength 8, the result is "REF
                                                ' 1234", or "23456789" with Value "Right".
                                                If (Not String.IsNullOrEmpty(formatrow("Prefix").ToString)) Then
                                                    banktran(formatrow("QBItemName").ToString()) = formatrow("Prefix").ToString + banktran(formatrow("QBItemName").ToString())
                                                End If
                                                If Not String.IsNullOrEmpty(formatrow("MaxLength").ToString) Then
                                                    If banktran(formatrow("QBItemName").ToString()).ToString.Length > CInt(formatrow("MaxLength")) Then
                                                        If formatrow("Value").ToString.Equals("Right") Then
                                                            'Get the right number of characters up to the maximum.
                                                            banktran(formatrow("QBItemName").ToString()) = banktran(formatrow("QBItemName").ToString()).ToString.Substring(banktran(formatrow("QBItemName").ToString()).ToString.Length - CInt(formatrow("MaxLength")), formatrow("MaxLength"))
                                                        Else
                                                            'Truncate it to the maximum length and asign it to the TRANS row.
                                                            banktran(formatrow("QBItemName").ToString()) = banktran(formatrow("QBItemName").ToString()).ToString.Substring(0, formatrow("MaxLength"))
                                                        End If
                                                    End If
                                                End If
                                            Case "Decimal"
                                                banktran(formatrow("QBItemName").ToString()) = Decimal.Parse(importrow(columnnbr).ToString.Replace("'", "").Replace(",", "").Replace("$", ""), NumberStyles.Any)
                                                If formatrow("QBItemName").ToString.Equals("Amount") Then
                                                    'Validate the transaction type 
                                                    If blnRulesApplied Then
                                                        If blnReverseAmount Then
                                                            banktran(formatrow("QBItemName").ToString()) = -Math.Abs(banktran(formatrow("QBItemName").ToString()))
                                                        Else
                                                            banktran(formatrow("QBItemName").ToString()) = Math.Abs(banktran(formatrow("QBItemName").ToString()))
                                                        End If
                                                    End If
                                                End If
                                            Case "NullableDate"
                                                Dim datefld As String = importrow(columnnbr).ToString.Replace("'", "")
                                                'Get the right number of characters up to the maximum.
                                                If Not String.IsNullOrEmpty(formatrow("MaxLength").ToString) Then
                                                    ' A positive MaxLength keeps the first N characters
                                                    ' and a negative one keeps the last N. With
                                                    ' "ABCDEFGH", 4 gives "ABCD" and -3 gives "FGH".
                                                    ' Text shorter than N throws, which drops the row.
                                                    If CInt(formatrow("MaxLength")) > 0 Then
                                                        datefld = datefld.Substring(0, formatrow("MaxLength"))
                                                    Else
                                                        datefld = datefld.Substring(datefld.Length + CInt(formatrow("MaxLength")))
                                                    End If
                                                End If
                                                ' Only the parse is guarded. A value that does not
                                                ' match the pattern leaves the target column
                                                ' unchanged and the row is kept, whereas the Date
                                                ' case below drops the row.
                                                Try
                                                    'We are doing this because of the strange conversion
                                                    'of a nullable date object from C# to VB
                                                    If String.IsNullOrEmpty(formatrow("Value").ToString) Then
                                                        banktran(formatrow("QBItemName").ToString()) = datefld
                                                    Else
                                                        banktran(formatrow("QBItemName").ToString()) = Date.ParseExact(datefld, formatrow("Value").ToString, CultureInfo.InvariantCulture)
                                                    End If
                                                Catch ex As Exception
                                                End Try


                                            Case "Date"
                                                Dim datefld As String = importrow(columnnbr).ToString.Replace("'", "")
                                                'Get the right number of characters up to the maximum.
                                                If Not String.IsNullOrEmpty(formatrow("MaxLength").ToString) Then
                                                    If CInt(formatrow("MaxLength")) > 0 Then
                                                        datefld = datefld.Substring(0, formatrow("MaxLength"))
                                                    Else
                                                        datefld = datefld.Substring(datefld.Length + CInt(formatrow("MaxLength")))
                                                    End If
                                                End If
                                                If String.IsNullOrEmpty(formatrow("Value").ToString) Then
                                                    banktran(formatrow("QBItemName").ToString()) = datefld
                                                Else
                                                    If formatrow("Value").tolower = "now" Then
                                                        banktran(formatrow("QBItemName").ToString()) = Date.Now
                                                    ElseIf formatrow("Value").ToString.ToLower.StartsWith("now+") Then
                                                        Dim currentdate As Date = Date.Now
                                                        Dim newdate As String = formatrow("Value").ToString.Substring(4)
                                                        banktran(formatrow("QBItemName").ToString()) = currentdate.AddDays(newdate)
                                                    Else
                                                        ' When the pattern is exactly one character longer
                                                        ' than the text, a "0" is prepended. This lets a
                                                        ' 7-character value match an 8-character pattern
                                                        ' such as "ddMMyyyy" with a single-digit leading
                                                        ' day. Unlike the typed variant, parsing uses
                                                        ' InvariantCulture.
                                                        If formatrow("Value").ToString.Length - datefld.Length = 1 Then
                                                            'We add 0 for the first day of the month because it was not added on the original format.
                                                            banktran(formatrow("QBItemName").ToString()) = Date.ParseExact("0" + datefld, formatrow("Value").ToString, CultureInfo.InvariantCulture)
                                                        Else
                                                            banktran(formatrow("QBItemName").ToString()) = Date.ParseExact(datefld, formatrow("Value").ToString, CultureInfo.InvariantCulture)
                                                        End If
                                                    End If
                                                End If


                                            Case Else
                                                banktran(formatrow("QBItemName").ToString()) = importrow(columnnbr).ToString.Replace("'", "")
                                        End Select
                                    Else
                                        'Check for a special treatment to the data imported.
                                        If formatrow("QBItemName").ToString = "TranDate" Then
                                            'We are unable to valiadte a row date so we need to ignore it completely.
                                            banktran = Nothing
                                            ' This exits the format loop, so no further columns
                                            ' are mapped once the row is discarded.
                                            Exit For
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If

                Catch ex As Exception
                    Logger.log.Error("Error creating a column from the mapping files. Column:" & formatrow("QBItemName").ToString() & " Exception: " & ex.Message)
                    ' One bad column discards the whole row rather than importing it with a gap.
                    banktran = Nothing
                    Exit For
                End Try
            Next
        Catch ex As Exception
            Logger.log.Error("Error creating a row from the mapping files. Exception: " & ex.Message)
            banktran = Nothing
        Finally

        End Try
        Logger.log.Debug("Exit:" & MethodBase.GetCurrentMethod.Name)
    End Sub
    ''' <summary>
    ''' Typed variant. A failing column is logged and skipped, and the row is always kept. Debit
    ''' Amount and Credit Amount accumulate into Amount. The Debit Indicator reversal waits until
    ''' all columns are done.
    ''' </summary>
    Public Sub SetQBData(ByRef banktran As CommonTables.BankTransactionsRow, ByVal importrow As DataRow, ByVal excelformat As TranMappings.ExcelCSVMappingDataTable)
        Logger.log.Debug("Enter:" & MethodBase.GetCurrentMethod.Name)

        Dim blnReverseAmount As Boolean = False
        Dim columnnbr As Integer
        Try

            'Add data to each required column for the row
            For Each formatrow As TranMappings.ExcelCSVMappingRow In excelformat.Rows
                Try
                    If String.IsNullOrEmpty(formatrow("MappingName").ToString) Then
                        Dim separator As String = ""
                        Dim arrcolumnnames() As String = formatrow("ColumnName").ToString.Split(",")
                        If formatrow("QBItemName").Equals("Debit Indicator") Then
                            blnReverseAmount = False
                            Dim indicators() As String = formatrow("Value").ToString.Split(",")
                            If indicators.Length > 1 Then
                                For Each indicator In indicators
                                    columnnbr = Integer.Parse(arrcolumnnames(0).Substring(1)) - 1
                                    If indicator.Equals(importrow(columnnbr).ToString) Then
                                        blnReverseAmount = True
                                        Exit For
                                    End If
                                Next
                            Else
                                columnnbr = Integer.Parse(arrcolumnnames(0).Substring(1)) - 1
                                If formatrow("Value").ToString.Contains(importrow(columnnbr).ToString) Then
                                    blnReverseAmount = True
                                Else
                                    blnReverseAmount = False
                                End If
                            End If
                        ElseIf formatrow("QBItemName").Equals("Debit Amount") Then
                            columnnbr = Integer.Parse(arrcolumnnames(0).Substring(1)) - 1
                            'The debit will always be the spendings for the transaction so is always negative
                            If Not String.IsNullOrEmpty(importrow(columnnbr).ToString) Then
                                ' The debit cell is subtracted from, and the credit cell added to,
                                ' whatever Amount already holds. This lets separate debit and
                                ' credit columns produce one signed amount. Empty cells are
                                ' ignored.
                                banktran.Amount = banktran.Amount - CDec(importrow(columnnbr))
                            End If
                        ElseIf formatrow("QBItemName").Equals("Credit Amount") Then
                            columnnbr = Integer.Parse(arrcolumnnames(0).Substring(1)) - 1
                            'The credit will always be the deposit for the transaction so is always positive
                            If Not String.IsNullOrEmpty(importrow(columnnbr).ToString) Then
                                banktran.Amount = banktran.Amount + CDec(importrow(columnnbr))
                            End If

                        Else
                            'Validate the column name contains an array of columns to combine
                            If arrcolumnnames.Length > 1 Then
                                separator = ""
                                'Get any text that will be used to prefix the data in the new QBTran row.
                                If Not String.IsNullOrEmpty(formatrow("Prefix").ToString) Then
                                    separator = formatrow("Prefix").ToString + " "
                                End If
                                For Each columnname In arrcolumnnames
                                    'Get the column number of the file to be parsed by subtracting 1 to the name of  
                                    'the column (c1 = column 1 in file).
                                    columnnbr = Integer.Parse(columnname.Substring(1)) - 1
                                    'Validate the number of columns in the file do not exceed the name of the column.
                                    If columnnbr <= importrow.Table.Columns.Count - 1 Then
                                        If Not String.IsNullOrEmpty(importrow(columnnbr).ToString) Then
                                            'Check for a separator character in the format. If none is present add the column data
                                            'as it was doing originally.
                                            If Not IsDBNull(formatrow("Separator")) Then
                                                If formatrow("Separator").ToString.Length = 0 Then
                                                    separator = separator & importrow(columnnbr).ToString & " "
                                                Else
                                                    separator = separator & importrow(columnnbr).ToString & formatrow("Separator").ToString
                                                End If
                                            Else
                                                separator = separator & importrow(columnnbr).ToString & ":"
                                            End If
                                        End If
                                    End If
                                Next
                                'Remove the extra : at the end
                                If separator.Length > 1 Then
                                    separator = separator.Remove(separator.Length() - 1)
                                End If
                                banktran(formatrow("QBItemName").ToString()) = separator.Replace("'", "")
                            Else
                                'Get the column number of the file to be parsed by subtracting 1 to the name of  
                                'the column (c1 = column 1 in file).
                                columnnbr = Integer.Parse(arrcolumnnames(0).Substring(1)) - 1
                                'Validate the number of columns in the file do not exceed the name of the column.
                                If columnnbr <= importrow.Table.Columns.Count - 1 Then
                                    If Not String.IsNullOrEmpty(importrow(columnnbr).ToString) Then
                                        Dim dt As String
                                        'We need to validate the type of data to add to the new TRANS rows. If a type is
                                        'selected in the mapping format, we assign the specific data value to this row
                                        'entry.
                                        If String.IsNullOrEmpty(formatrow("DataType").ToString) Then
                                            dt = "String"
                                        Else
                                            dt = formatrow("DataType").ToString
                                        End If
                                        Select Case dt
                                            Case "Boolean"
                                                banktran(formatrow("QBItemName").ToString()) = Boolean.Parse(importrow(columnnbr).ToString.Replace("'", ""))
                                            Case "Regex"
                                                banktran(formatrow("QBItemName").ToString()) = Regex.Replace(importrow(columnnbr).ToString, formatrow("Value").ToString, "")
                                                If Not String.IsNullOrEmpty(formatrow("MaxLength").ToString) Then
                                                    If banktran(formatrow("QBItemName").ToString()).ToString.Length > CInt(formatrow("MaxLength")) Then
                                                        banktran(formatrow("QBItemName").ToString()) = banktran(formatrow("QBItemName").ToString()).ToString.Substring(0, formatrow("MaxLength"))
                                                    End If
                                                End If

                                            Case "String"
                                                banktran(formatrow("QBItemName").ToString()) = importrow(columnnbr).ToString.Replace("'", "")
                                                If Not String.IsNullOrEmpty(formatrow("MaxLength").ToString) Then
                                                    If banktran(formatrow("QBItemName").ToString()).ToString.Length > CInt(formatrow("MaxLength")) Then
                                                        banktran(formatrow("QBItemName").ToString()) = banktran(formatrow("QBItemName").ToString()).ToString.Substring(0, formatrow("MaxLength"))
                                                    End If
                                                End If

                                            Case "Decimal"
                                                Dim dec As String = importrow(columnnbr).ToString.Replace("'", "")
                                                dec = dec.Replace("$", "")
                                                banktran(formatrow("QBItemName").ToString()) = Decimal.Parse(dec, NumberStyles.Any)
                                            Case "Date"
                                                If Not String.IsNullOrEmpty(formatrow("MaxLength").ToString) Then
                                                    ' The shortened text is written back into the import
                                                    ' row itself, so a later mapping that reads the same
                                                    ' column sees the cut value.
                                                    importrow(columnnbr) = importrow(columnnbr).ToString.Substring(0, formatrow("MaxLength"))
                                                End If
                                                If String.IsNullOrEmpty(formatrow("Value").ToString) Then
                                                    'Convert date value from Excell to NET
                                                    Dim xldate As Double
                                                    ' Spreadsheets store dates as day numbers, so a cell
                                                    ' that parses as a number goes through FromOADate.
                                                    ' Any other text is assigned as it is.
                                                    If Double.TryParse(importrow(columnnbr).ToString.Replace("'", ""), xldate) Then
                                                        banktran(formatrow("QBItemName").ToString()) = Date.FromOADate(xldate)
                                                    Else
                                                        banktran(formatrow("QBItemName").ToString()) = importrow(columnnbr).ToString.Replace("'", "")
                                                    End If
                                                Else
                                                    ' "NOW" and "NOW+n" are matched in upper case only
                                                    ' here, unlike the generic variant. "NOW+2" gives
                                                    ' the current local time plus two days.
                                                    If formatrow("Value").ToString = "NOW" Then
                                                        banktran(formatrow("QBItemName").ToString()) = Date.Now
                                                    ElseIf formatrow("Value").ToString.StartsWith("NOW+") Then
                                                        Dim currentdate As Date = Date.Now
                                                        Dim newdate As String = formatrow("Value").ToString.Substring(4)
                                                        banktran(formatrow("QBItemName").ToString()) = currentdate.AddDays(newdate)
                                                    Else
                                                        ' Parsing uses the current thread culture, so month
                                                        ' and day names depend on the machine's culture
                                                        ' settings.
                                                        banktran(formatrow("QBItemName").ToString()) = Date.ParseExact(importrow(columnnbr).ToString.Replace("'", ""), formatrow("Value").ToString, Thread.CurrentThread.CurrentCulture)
                                                    End If

                                                End If
                                            Case "Constant"
                                                banktran(formatrow("QBItemName").ToString()) = formatrow("Value").ToString
                                            Case "ConstantBoolean"
                                                banktran(formatrow("QBItemName").ToString()) = Boolean.Parse(formatrow("Value"))
                                            Case Else
                                                banktran(formatrow("QBItemName").ToString()) = importrow(columnnbr).ToString.Replace("'", "")
                                        End Select
                                    End If
                                End If
                            End If
                        End If
                    End If
                Catch ex As Exception
                    Logger.log.Error("Error creating a column from the mapping files. Column:" & formatrow("QBItemName").ToString() & " Exception: " & ex.Message)
                End Try
            Next
        Catch ex As Exception
            Logger.log.Error("Error creating a row from the mapping files. Exception: " & ex.Message)
        Finally
            ' This runs in Finally, after every mapping and even after a logged error, so the
            ' Debit Indicator row may sit anywhere in the format. It negates the summed Debit
            ' Amount and Credit Amount result once: debit 40 and an empty credit give -40, then
            ' +40 when the indicator matches.
            If blnReverseAmount Then
                banktran.Amount = -(banktran.Amount)
            End If
        End Try
        Logger.log.Debug("Exit:" & MethodBase.GetCurrentMethod.Name)
    End Sub
    ''' <summary>
    ''' Returns the Value of the first SpecialParse row. Nothing is returned when there is no such
    ''' row or the format cannot be read.
    ''' </summary>
    Public Function GetParseRoutine(ByVal excelformat As String) As String
        Logger.log.Debug("Enter:" & MethodBase.GetCurrentMethod.Name)

        Dim formattable As TranMappings.ExcelCSVMappingDataTable

        Try
            formattable = CSVFile.ReadFileFormat(excelformat)

            'Validate that the format concerns the banktransactions table.
            If Not formattable.Columns("MappingName") Is Nothing Then
                For Each formatrow As TranMappings.ExcelCSVMappingRow In formattable.Rows
                    Dim field As String = formatrow("MappingName").ToString
                    Select Case field
                        Case "SpecialParse"
                            Return formatrow("Value").ToString
                    End Select
                Next
            End If
        Catch ex As Exception
            Logger.log.Error("Error creating a row from the mapping files. Exception: " & ex.Message)
        End Try
        Logger.log.Debug("Exit:" & MethodBase.GetCurrentMethod.Name)
        Return Nothing
    End Function
    ''' <summary>
    ''' The ByRef values are set only when the matching rows exist, so the caller must set the
    ''' defaults first. The mere presence of ReverseAmount sets it to True, whatever its Value. A
    ''' non-numeric HeaderRows is logged and stops reading the remaining rows.
    ''' </summary>
    Public Sub GetFileFormatValues(ByVal excelformat As TranMappings.ExcelCSVMappingDataTable, ByRef reverseDebit As Boolean, ByRef hdrNbrRows As Integer)
        Logger.log.Debug("Enter:" & MethodBase.GetCurrentMethod.Name)

        Try

            'Validate that the format concerns the banktransactions table.
            If Not excelformat.Columns("MappingName") Is Nothing Then
                For Each formatrow As TranMappings.ExcelCSVMappingRow In excelformat.Rows
                    Dim field As String = formatrow("MappingName").ToString
                    Select Case field
                        Case "ReverseAmount"
                            reverseDebit = True
                        Case "HeaderRows"
                            hdrNbrRows = Integer.Parse(formatrow("Value").ToString)
                    End Select
                Next
            End If
        Catch ex As Exception
            Logger.log.Error("Error creating a row from the mapping files. Exception: " & ex.Message)
        End Try
        Logger.log.Debug("Exit:" & MethodBase.GetCurrentMethod.Name)
    End Sub
    ''' <summary>
    ''' The last ValidationColumn row wins. Rows already removed stay removed if a later row throws.
    ''' </summary>
    Public Sub RemoveInvalidRows(ByVal excelformat As TranMappings.ExcelCSVMappingDataTable, ByRef importData As DataTable)
        Dim hasValidation As Boolean = False
        Dim Validationcolumn As String = String.Empty
        Dim validationvalue As String = String.Empty
        Try
            For Each formatrow As TranMappings.ExcelCSVMappingRow In excelformat.Rows
                Dim field As String = formatrow("MappingName").ToString
                Select Case field
                    Case "ValidationColumn"
                        hasValidation = True
                        Validationcolumn = formatrow("ColumnName").ToString
                        validationvalue = formatrow("Value").ToString
                End Select
            Next
            If hasValidation Then
                Dim i = importData.Rows.Count
                Dim j As Integer = 0
                Dim n As Integer = 0
                ' The loop runs once per original row. n advances only when a row is kept, because
                ' RemoveAt shifts the following rows down into position n.
                While j < i
                    'If value  is not valid remove the row from the datatable.
                    If Not validationvalue.Contains(":" & importData.Rows(n)(Validationcolumn).ToString & ":") Then
                        importData.Rows.RemoveAt(n)
                    Else
                        n += 1
                    End If
                    'If value is valid advance the pointer to the next row.
                    j += 1
                End While
                importData.AcceptChanges()
            End If

        Catch ex As Exception
            Logger.log.Error("Error processing row column validation", ex)
        End Try
    End Sub
    ''' <summary>
    ''' Builds the distinct account IDs in first-seen order and, when there are several, keeps only
    ''' the rows of the account the user picks.
    ''' </summary>
    Public Sub FilterBankAccounts(ByVal excelformat As TranMappings.ExcelCSVMappingDataTable, ByRef importData As DataTable)
        Dim hasValidation As Boolean = False
        Dim AccountColumn As Integer = 0
        Dim Accts As New ArrayList
        Dim acctList As String = String.Empty
        Dim selectedAcct As AccountInfo
        Try
            For Each formatrow As TranMappings.ExcelCSVMappingRow In excelformat.Rows
                Dim field As String = formatrow("MappingName").ToString
                Select Case field
                    Case "BankAccount"
                        hasValidation = True
                        ' Only the one character after the first is read as the column number, so
                        ' the account column must be between c1 and c9.
                        AccountColumn = (Integer.Parse(formatrow("ColumnName").ToString.Substring(1, 1))) - 1
                End Select
            Next
            If hasValidation Then
                For Each dr As DataRow In importData.Rows
                    If Not ("||" & acctList).Contains("||" & dr(AccountColumn).ToString & "||") Then
                        Dim acctinf As AccountInfo
                        acctinf.AcctType = "Bank"
                        acctinf.AcctID = CType(dr(AccountColumn).ToString, String)
                        acctList = acctList & dr(AccountColumn).ToString & "||"
                        Accts.Add(acctinf)
                    End If
                Next
                ' The picker is shown only when more than one distinct account is present. With a
                ' single account no row is removed.
                If hasValidation And Accts.Count > 1 Then
                    Dim acctform As New SelectAcct
                    acctform.LoadAccounts(Accts)
                    acctform.ShowDialog()
                    ' RowSelected is used as an index into Accts, which is in the order given to
                    ' LoadAccounts. The cast copies the structure out of the ArrayList.
                    selectedAcct = CType(Accts(acctform.RowSelected), AccountInfo)
                    acctform.Dispose()

                    Dim i = importData.Rows.Count
                    Dim j As Integer = 0
                    Dim n As Integer = 0
                    While j < i
                        'If value  is not valid remove the row from the datatable.
                        If Not selectedAcct.AcctID = importData.Rows(n)(AccountColumn).ToString Then
                            importData.Rows.RemoveAt(n)
                        Else
                            n += 1
                        End If
                        'If value is valid advance the pointer to the next row.
                        j += 1
                    End While
                    importData.AcceptChanges()
                End If
            End If
        Catch ex As Exception
            Logger.log.Error("Error processing row column validation", ex)
        End Try
    End Sub
    ''' <summary>
    ''' Plain DataRow variant. There is no per-column Try, so the first failing mapping stops the
    ''' remaining ones, while the Finally still applies the sign reversal. A caller whose variable
    ''' is typed BankTransactionsRow binds to the overload above instead.
    ''' </summary>
    Public Sub SetQBData(ByRef datarow As DataRow, ByVal importrow As DataRow, ByVal excelformat As TranMappings.ExcelCSVMappingDataTable)
        Logger.log.Debug("Enter:" & MethodBase.GetCurrentMethod.Name)

        Dim blnReverseAmount As Boolean = False
        Dim columnnbr As Integer
        Try

            'Add data to each required column for the row
            For Each formatrow As TranMappings.ExcelCSVMappingRow In excelformat.Rows
                If String.IsNullOrEmpty(formatrow("MappingName").ToString) Then
                    Dim separator As String = ""
                    Dim arrcolumnnames() As String = formatrow("ColumnName").ToString.Split(",")
                    If formatrow("QBItemName").Equals("Debit Indicator") Then
                        blnReverseAmount = False
                        Dim indicators() As String = formatrow("Value").ToString.Split(",")
                        If indicators.Length > 1 Then
                            For Each indicator In indicators
                                columnnbr = Integer.Parse(arrcolumnnames(0).Substring(1)) - 1
                                If indicator.Equals(importrow(columnnbr).ToString) Then
                                    blnReverseAmount = True
                                    Exit For
                                End If

                            Next
                        Else
                            columnnbr = Integer.Parse(arrcolumnnames(0).Substring(1)) - 1
                            If formatrow("Value").ToString.Contains(importrow(columnnbr).ToString) Then
                                blnReverseAmount = True
                            Else
                                blnReverseAmount = False
                            End If

                        End If
                    Else
                        'Validate the column name contains an array of columns to combine
                        If arrcolumnnames.Length > 1 Then
                            separator = ""
                            For Each columnname In arrcolumnnames
                                'Get the column number of the file to be parsed by subtracting 1 to the name of  
                                'the column (c1 = column 1 in file).
                                columnnbr = Integer.Parse(columnname.Substring(1)) - 1
                                'Validate the number of columns in the file do not exceed the name of the column.
                                If columnnbr <= importrow.Table.Columns.Count - 1 Then
                                    ' Empty cells are joined as well, so "A", "" and "C" become
                                    ' "A::C". Exactly one trailing colon is removed.
                                    separator = separator & importrow(columnnbr).ToString & ":"
                                End If
                            Next
                            'Remove the extra : at the end
                            If separator.Length > 1 Then
                                separator = separator.Remove(separator.Length() - 1)
                            End If
                            datarow(formatrow("QBItemName").ToString()) = separator.Replace("'", "")
                        Else
                            'Get the column number of the file to be parsed by subtracting 1 to the name of  
                            'the column (c1 = column 1 in file).
                            columnnbr = Integer.Parse(arrcolumnnames(0).Substring(1)) - 1
                            'Validate the number of columns in the file do not exceed the name of the column.
                            If columnnbr <= importrow.Table.Columns.Count - 1 Then
                                If Not String.IsNullOrEmpty(importrow(columnnbr).ToString) Then
                                    Dim dt As String
                                    'We need to validate the type of data to add to the new TRANS rows. If a type is
                                    'selected in the mapping format, we assign the specific data value to this row
                                    'entry.
                                    If String.IsNullOrEmpty(formatrow("DataType").ToString) Then
                                        dt = "String"
                                    Else
                                        dt = formatrow("DataType").ToString
                                    End If
                                    Select Case dt
                                        Case "Boolean"
                                            datarow(formatrow("QBItemName").ToString()) = Boolean.Parse(importrow(columnnbr).ToString.Replace("'", ""))
                                        Case "String"
                                            datarow(formatrow("QBItemName").ToString()) = importrow(columnnbr).ToString.Replace("'", "")
                                            If Not String.IsNullOrEmpty(formatrow("MaxLength").ToString) Then
                                                If datarow(formatrow("QBItemName").ToString()).ToString.Length > CInt(formatrow("MaxLength")) Then
                                                    datarow(formatrow("QBItemName").ToString()) = datarow(formatrow("QBItemName").ToString()).ToString.Substring(0, formatrow("MaxLength"))
                                                End If
                                            End If

                                        Case "Regex"
                                            ' The pattern is fixed here: anything other than ASCII
                                            ' letters, digits and spaces is removed. Value is not
                                            ' used.
                                            datarow(formatrow("QBItemName").ToString()) = Regex.Replace(importrow(columnnbr).ToString, "[^A-Za-z0-9 ]", "")
                                            If Not String.IsNullOrEmpty(formatrow("MaxLength").ToString) Then
                                                If datarow(formatrow("QBItemName").ToString()).ToString.Length > CInt(formatrow("MaxLength")) Then
                                                    datarow(formatrow("QBItemName").ToString()) = datarow(formatrow("QBItemName").ToString()).ToString.Substring(0, formatrow("MaxLength"))
                                                End If
                                            End If

                                        Case "Decimal"
                                            ' Only apostrophes are stripped, and the default
                                            ' number style is used, so a currency symbol in the
                                            ' cell makes the parse fail.
                                            datarow(formatrow("QBItemName").ToString()) = Decimal.Parse(importrow(columnnbr).ToString.Replace("'", ""))
                                        Case "Date"
                                            If String.IsNullOrEmpty(formatrow("Value").ToString) Then
                                                datarow(formatrow("QBItemName").ToString()) = importrow(columnnbr).ToString.Replace("'", "")
                                            Else
                                                datarow(formatrow("QBItemName").ToString()) = Date.ParseExact(importrow(columnnbr).ToString.Replace("'", ""), formatrow("Value").ToString, Thread.CurrentThread.CurrentCulture)
                                            End If
                                        Case Else
                                            datarow(formatrow("QBItemName").ToString()) = importrow(columnnbr).ToString.Replace("'", "")
                                    End Select
                                End If
                            End If
                        End If
                    End If
                End If
            Next
        Catch ex As Exception
            Logger.log.Error("Error creating a row from the mapping files. Exception: " & ex.Message)
        Finally
            If blnReverseAmount Then
                ' Negation runs after every mapping, so the indicator row may appear anywhere in
                ' the format.
                datarow("Amount") = -CDec(datarow("Amount"))
            End If
        End Try
        Logger.log.Debug("Exit:" & MethodBase.GetCurrentMethod.Name)
    End Sub

    ''' <summary>
    ''' Merges import rows that share the value of the Consolidate column into one deposit per
    ''' group, in first-seen group order.
    ''' </summary>
    Public Sub ConsolidateData(ByVal excelformat As TelleRex.TranMappings.ExcelCSVMappingDataTable, ByRef importData As CommonTables.BankTransactionsDataTable)


        Dim newTable As New CommonTables.BankTransactionsDataTable   'Creates a new datatable from the oldDatatable
        Dim hasConsolidate As Boolean = False
        Dim GroupRowBy As String = String.Empty
        Dim GroupList As New ArrayList
        Dim dvview As New DataView(importData)
        Dim hasItems As Boolean = False

        Try


            'Validate the instructions to consolidate the data imported.
            'The consolidate value on the mapping is used to determina what column
            'should be the break point to coallesce the data. The consolidate value
            'is the name of the column on the file.
            For Each formatrow As TelleRex.TranMappings.ExcelCSVMappingRow In excelformat.Rows
                Dim field As String = formatrow("MappingName").ToString
                Select Case field
                    ' The last Consolidate row wins. Value is a column name of the import table,
                    ' not a "cN" number.
                    Case "Consolidate"
                        hasConsolidate = True
                        GroupRowBy = formatrow("Value").ToString
                    Case "AreItems"
                        hasItems = True
                        ' The column is added to both tables so that the copied ItemArray has the
                        ' same width as the new row.
                        importData.Columns.Add("IsItems")
                        newTable.Columns.Add("IsItems")

                End Select
            Next

            If hasConsolidate Then
                'Get a unique list of the Consolidation variable.
                'Only unique Groups are necessary.
                For Each dr As DataRow In importData.Rows
                    If Not GroupList.Contains(dr(GroupRowBy).ToString) Then
                        GroupList.Add(dr(GroupRowBy))
                    End If
                Next
                'Put back New Table in order
                Dim newRow As CommonTables.BankTransactionsRow
                Dim dtlastDate As Date = Date.MinValue
                'Loop through the groups, and add a consolidated row item by group.
                For Each g As String In GroupList

                    Dim amount = 0.0
                    'We need to finf a date for the consolidated amount. We will use one from the transactions
                    'used to consolidate the data.


                    'Create the custome filter to use this datavew to extract the
                    'the specific data row using the Item(x) where x is the 
                    'current row number assigned.
                    dvview.RowFilter = GroupRowBy & " = '" & g.Replace("'", "''") & "'"


                    'If any ros apearing here are greater than 1, we need to create
                    'a consolidaated entry by adding all the amounts of the selected
                    'records, and modifying the current row amount with this value, and then
                    'delete all but the first row of this group. If the group only has 1 row
                    'we do not need to consolidate but need to delete the input data in this table
                    'so only the consoldated data remains in the imported table.

                    'create a new row in the consolidated table.
                    newRow = newTable.NewBankTransactionsRow
                    ' The first row of the group is the template. Every field that is not
                    ' overwritten below keeps that row's value.
                    newRow.ItemArray = dvview(0).Row.ItemArray.Clone
                    'Validate the number of items that were apply into this consolidation
                    If dvview.Count > 1 Then
                        ' The amounts of the group are summed. Rows of 10, 20 and -5 give a
                        ' deposit of 25.
                        newRow.Amount = 0.0   'Starts adding the total of the amounts.
                        For i = 0 To dvview.Count - 1
                            newRow.Amount += dvview(i).Row("Amount")
                            If dvview(i).Row("TranDate") > dtlastDate Then
                                dtlastDate = dvview(i).Row("TranDate")
                            End If
                            ' Each source row becomes one <Items> block, with its amount negated:
                            ' a row of 20 is written as -20. XmlConvert.EncodeName escapes every
                            ' character that is not valid in an XML name. "Office Supplies"
                            ' becomes "Office_x0020_Supplies", and a leading minus sign or digit
                            ' is escaped as well. These values read back correctly only through
                            ' XmlConvert.DecodeName. Memo is entity-escaped; Quantity, TranClass
                            ' and Billable are inserted as plain text.
                            newRow.TranItems += vbNewLine & "<Items>" & vbNewLine & vbTab & "<TXNID />" & vbNewLine & vbTab _
                            & "<CustomerJob>" & Xml.XmlConvert.EncodeName(dvview(i).Row("CustomerJob")) & "</CustomerJob>" & vbNewLine & vbTab _
                            & "<Account>" & Xml.XmlConvert.EncodeName(dvview(i).Row("Account")) & "</Account>" & vbNewLine & vbTab _
                            & "<Memo>" & System.Security.SecurityElement.Escape(dvview(i).Row("Memo").ToString) & "</Memo>" & vbNewLine & vbTab _
                            & "<ItemRef>" & Xml.XmlConvert.EncodeName(dvview(i).Row("ItemRef")) & "</ItemRef>" & vbNewLine & vbTab _
                            & "<Quantity>" & dvview(i).Row("Quantity").ToString & "</Quantity>" & vbNewLine & vbTab _
                            & "<TranClass>" & dvview(i).Row("TranClass").ToString() & "</TranClass>" & vbNewLine & vbTab _
                            & "<Billable>" & dvview(i).Row("Billable").ToString() & "</Billable>" & vbNewLine & vbTab _
                            & "<Amount>" & Xml.XmlConvert.EncodeName((-CDbl(dvview(i).Row("Amount").ToString()))) & "</Amount> " & vbNewLine & vbTab & "<IsItems>" & hasItems.ToString & "</IsItems> " & vbNewLine & "</Items>"
                        Next
                        'The items were wrapped around <DEPOSITLIST> because QB is a stupid software and omits the first split after adding
                        'the first line of items, with out issuing a warning or noficication of this fact and entering the wrong amount on the top part of the
                        'splits.  Su id6ioma tonta y esta compania no puede arreglar los propios errores, dejandonos que arreglemos su porqueria.
                        'Please do NOT remove this line of memo = "" as it was inistently put back by someone without consulting anly one from the team.
                        'If this line is removed, the first item of the first split will not be added to the QB records and will result in disrepancy
                        'of the exported database key to the banktransactions table.  Just log into QB and enter some manual split transactions and see
                        'what happens when you add the splits with the MEMO column at the begining of the splits, I bet you it will post the next line
                        'value even if you have it blank. When QB omits the first line, it helps that you know there is no line first and QB will import
                        'the first line but don't put anything in memo, just your spit item and amount, and it will get posted on qb as empty meno when
                        'it is requested in a siguiente warning released for resident morons.
                        'The <DEPOSITLIST> TAGS are also needed for the QB SDK software to understand the entry is for split transactions.
                        newRow.Memo = ""
                        ' Wrapping happens after the loop, so one DEPOSITLIST element encloses all
                        ' <Items> blocks of the group.
                        newRow.TranItems = "<DEPOSITLIST>" & newRow.TranItems & "</DEPOSITLIST>"

                        ' Only groups of two or more rows become splits. A one-row group keeps its
                        ' own Account, Memo and TranItems unchanged.
                        newRow.Account = "--Split--"
                        newTable.AddBankTransactionsRow(newRow)
                    Else
                        newTable.AddBankTransactionsRow(newRow)
                    End If
                Next
                'Clear the contents of the datatable and go back to main routine
                importData.Clear()
                importData.AcceptChanges()
                ' importData is ByRef, so the caller's variable now points at the consolidated
                ' table. The old table is emptied, so any other reference to it sees no rows. If
                ' an error occurs earlier, importData is left as it was and the partial table is
                ' discarded.
                importData = newTable
            End If

        Catch ex As Exception
            Logger.log.Error("Error processing consolidation of data", ex)
        End Try

    End Sub
    ''' <summary>
    ''' Same grouping as ConsolidateData, but every group, including a one-row group, is rebuilt
    ''' with its Amount summed. No split XML is built and Account is not changed. The new table is a
    ''' schema copy of the input.
    ''' </summary>
    Public Sub ConsolidateGenericData(ByVal excelformat As TranMappings.ExcelCSVMappingDataTable, ByRef importData As DataTable)


        Dim newTable As DataTable = importData.Clone()   'Creates a new datatable from the oldDatatable
        Dim hasConsolidate As Boolean = False
        Dim GroupRowBy As String = String.Empty
        Dim GroupList As New ArrayList
        Dim dvview As New DataView(importData)


        Try
            'Validate the instructions to consolidate the data imported.
            'The consolidate value on the mapping is used to determina what column
            'should be the break point to coallesce the data. The consolidate value
            'is the name of the column on the file.
            For Each formatrow As TranMappings.ExcelCSVMappingRow In excelformat.Rows
                Dim field As String = formatrow("MappingName").ToString
                Select Case field
                    Case "Consolidate"
                        hasConsolidate = True
                        GroupRowBy = formatrow("Value").ToString
                End Select
            Next
            If hasConsolidate Then
                'Get a unique list of the Consolidation variable.
                'Only unique Groups are necessary.
                For Each dr As DataRow In importData.Rows
                    If Not GroupList.Contains(dr(GroupRowBy).ToString) Then
                        GroupList.Add(dr(GroupRowBy))
                    End If
                Next
                'Put back New Table in order
                Dim newRow As DataRow
                Dim dtlastDate As Date = Date.MinValue
                'Loop through the groups, and add a consolidated row item by group.
                For Each g As String In GroupList

                    Dim amount = 0.0
                    'We need to finf a date for the consolidated amount. We will use one from the transactions
                    'used to consolidate the data.


                    'Create the custome filter to use this datavew to extract the
                    'the specific data row using the Item(x) where x is the 
                    'current row number assigned.
                    dvview.RowFilter = GroupRowBy & " = '" & g.Replace("'", "''") & "'"


                    'If any ros apearing here are greater than 1, we need to create
                    'a consolidaated entry by adding all the amounts of the selected
                    'records, and modifying the current row amount with this value, and then
                    'delete all but the first row of this group. If the group only has 1 row
                    'we do not need to consolidate but need to delete the input data in this table
                    'so only the consoldated data remains in the imported table.

                    'create a new row in the consolidated table.
                    newRow = newTable.NewRow
                    newRow.ItemArray = dvview(0).Row.ItemArray.Clone
                    ' Amount restarts at zero and is then summed over the group. A DBNull amount
                    ' throws, and the exception leaves importData untouched.
                    newRow("Amount") = 0   'Starts adding the total of the amounts.
                    For i = 0 To dvview.Count - 1
                        newRow("Amount") += dvview(i).Row("Amount")
                        If dvview(i).Row("TranDate") > dtlastDate Then
                            dtlastDate = dvview(i).Row("TranDate")
                        End If

                    Next

                    newTable.Rows.Add(newRow)
                Next
                'Clear the contents of the datatable and go back to main routine
                importData.Clear()
                importData.AcceptChanges()
                importData = newTable
            End If

        Catch ex As Exception
            Logger.log.Error("Error processing consolidation of data", ex)
        End Try

    End Sub
    ''' <summary>
    ''' Only AcctID and AcctType are set when the account list is built. As a structure stored in an
    ''' ArrayList, each element is boxed, and reading it back gives a copy.
    ''' </summary>
    Public Structure AccountInfo
        Public AcctID As String
        Public AcctType As String
        Public TranStart As Integer
        Public TranEnd As Integer
    End Structure
End Module
