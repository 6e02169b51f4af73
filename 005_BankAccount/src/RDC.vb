' Loads a comma-delimited remote deposit capture file and turns its rows into bank transaction
' rows for the account named by the caller. _ParseBofARDCFile reads the whole file into a DataSet
' through the Jet OLE DB text driver, then walks the rows in order. Each CREDIT row goes to
' AddDeposit, and each DEBIT row goes to AddCheckItem. Both helpers append rows to the shared
' oBankTran_TB table. Both also read columns by ordinal position, so the file's column layout is
' the contract between them.
Imports VelvoTix.CommonClasses
Public Module RDC


    Public Sub _ParseBofARDCFile(ByVal iFileName As String, ByRef iAcctName As String, ByRef oBankTran_TB As CommonTables.BankTransactionsDataTable, ByRef oStartDate As Date, ByRef oEndDate As Date, ByVal iMemoFields As TranMappings.MemoFieldsDataTable)

        ' Read the BOFA RDC output file.  
        'Copy each deposit transaction to the bank tran table as a split then create a detail transaction for each check.
        ' Use the Split Deposit tran type for splits, Check To Deposit for checks.

        Dim mRow As DataRow

        Dim mConnString As String
        Dim mSqlString As String
        Dim mConn As OleDb.OleDbConnection = Nothing
        Dim Command As OleDb.OleDbCommand
        Dim mDS As DataSet = New DataSet
        Dim i As Integer

        Try
            ' The file's folder is the data source and the file itself is the table. HDR=No makes
            ' the first line a data row, and columns are then reached only by index (0, 1, 2 and
            ' so on).
            mConnString = "Provider=Microsoft.Jet.OLEDB.4.0;" & "Data Source=" & System.IO.Path.GetDirectoryName(iFileName) & ";" & "Extended Properties='text;HDR=No'"
            ' Doubling any ']' in the file name keeps a name containing that character from ending
            ' the bracketed table identifier early.
            mSqlString = "select * from [" & System.IO.Path.GetFileName(iFileName).Replace("]", "]]") & "]"

            mConn = New OleDb.OleDbConnection(mConnString)
            Command = New OleDb.OleDbCommand(mSqlString, mConn)

            mConn.Open()
            Dim myAdapterMS As New OleDb.OleDbDataAdapter(mSqlString, mConn)

            myAdapterMS.Fill(mDS)

            mConn.Close()

        Finally
            ' A failure while opening or filling is not caught here, so it propagates to the
            ' caller. This Finally block only makes sure the connection is closed.
            If Not mConn Is Nothing Then
                mConn.Close()
            End If
        End Try

        Try
            For i = 0 To mDS.Tables(0).Rows.Count - 1
                ' Each row has its own Try, so a row whose helper throws is logged at the Catch
                ' below and skipped while later rows are still processed.
                Try
                    mRow = mDS.Tables(0).Rows(i)
                    ' The match against column 2 is exact and case-sensitive. Rows with any other
                    ' value, including "credit", are ignored.
                    If mRow.Item(2).Equals("CREDIT") Then
                        AddDeposit(mRow, oBankTran_TB, iAcctName)

                        If Not String.IsNullOrEmpty(mRow.Item(15).ToString) Then
                            ' Column 15 of CREDIT rows only ever widens the caller's range, so the
                            ' caller must seed oStartDate and oEndDate. For example, seeding both
                            ' with 5/10 and then reading 5/3 and 5/20 gives a range of 5/3 to
                            ' 5/20.
                            If CDate(mRow.Item(15)) < oStartDate Then oStartDate = CDate(mRow.Item(15))
                            If CDate(mRow.Item(15)) > oEndDate Then oEndDate = CDate(mRow.Item(15))
                        End If
                    ElseIf mRow.Item(2).Equals("DEBIT") Then
                        ' Add the check to deposit transaction
                        AddCheckItem(mRow, oBankTran_TB, iAcctName, iMemoFields)

                    End If

                Catch ex As Exception
                    Logger.log.Error("Error parsing transaction", ex)
                End Try


            Next

        Catch ex As Exception
            Logger.log.Error("Error parsing data file.", ex)
        End Try

    End Sub

    Private Sub AddDeposit(ByVal iRow As DataRow, ByRef oBankTran_TB As CommonTables.BankTransactionsDataTable, ByVal iAcctName As String)

        Dim lRefnum As String
        Dim lDepCode As String
        Dim lCost As Decimal
        Dim lMemo As String
        Dim lDesc As String
        Dim lChkName As String
        Dim lChkNum As String
        Dim lDate As Date

        Try


            ' Each blank optional column gets a default instead of a conversion error: amount 0,
            ' memo and description "", and date Date.Now.
            If String.IsNullOrEmpty(iRow.Item(8).ToString) Then
                lCost = 0
            Else
                lCost = CDec(iRow.Item(8))
            End If

            If String.IsNullOrEmpty(iRow.Item(10).ToString) Then
                lMemo = ""
            Else
                lMemo = CStr(iRow.Item(10))
            End If

            If String.IsNullOrEmpty(iRow.Item(1).ToString) Then
                lDate = Date.Now()
            Else
                lDate = CDate(iRow.Item(1))
            End If

            If String.IsNullOrEmpty(iRow.Item(0).ToString) Then
                lDesc = ""
            Else
                lDesc = CStr(iRow.Item(0))
            End If

            ' Column 7 is split at its first '/'. For "1234/ 5678", mIdx is 4, so lChkNum is
            ' "1234" and lRefnum is "5678". With no slash, or a leading slash as in "/99", the
            ' whole text becomes lChkNum and lRefnum is "".
            Dim mIdx As Integer = iRow.Item(7).ToString.IndexOf("/")
            If (iRow.Item(7).ToString.Length - mIdx) > 0 And mIdx > 0 Then
                lChkNum = iRow.Item(7).ToString.Substring(0, mIdx)
                lRefnum = iRow.Item(7).ToString.Substring(mIdx + 1).Trim
            ElseIf mIdx > 0 Then
                lChkNum = iRow.Item(7).ToString.Substring(0, mIdx)
                lRefnum = ""
            Else
                lChkNum = iRow.Item(7).ToString
                lRefnum = ""
            End If

            lChkName = ""

            oBankTran_TB.AddBankTransactionsRow(lDate, "SplitDeposit", CDec(lCost), lDesc, " ", lDesc, iAcctName, False, " ", lChkName, " ", " ", "Unmatched", " ", lMemo, " ", " ", "", "", False, False, False, "", "", "", "", "", "", "", "", "", "", "", CDec(0), "")
        Catch ex As Exception
            Logger.log.Error("Error Creating deposit split.", ex)
            ' The original exception is only logged. The caller receives this generic message, and
            ' its per-row Catch logs it and moves on.
            Throw New System.Exception("The parsing of the file input file failed.  Please retry or contact technical support.")
        End Try

    End Sub

    Private Sub AddCheckItem(ByVal iRow As DataRow, ByRef oBankTran_TB As CommonTables.BankTransactionsDataTable, ByVal iAcctName As String, ByVal iMemoFields As TranMappings.MemoFieldsDataTable)

        Dim lRefnum As String
        Dim lDepCode As String
        Dim lCost As Decimal
        Dim lMemo As String
        Dim lChkMemo As String = ""
        Dim lChkInfo As String
        Dim lDesc As String
        Dim lChkName As String = ""
        Dim lChkNum As String
        Dim lDate As Date
        Dim lChkAmt As Decimal
        Dim lDepAmt As Decimal


        Try


            If String.IsNullOrEmpty(iRow.Item(8).ToString) Then
                lCost = 0
            Else
                lCost = CDec(iRow.Item(8))
            End If

            ' A blank column 16 makes the deposit amount equal to the item amount from column 8.
            If String.IsNullOrEmpty(iRow.Item(16).ToString) Then
                lDepAmt = lCost
            Else
                lDepAmt = CDec(iRow.Item(16))
            End If

            If String.IsNullOrEmpty(iRow.Item(10).ToString) Then
                lMemo = ""
            Else
                lMemo = CStr(iRow.Item(10))
            End If

            If String.IsNullOrEmpty(iRow.Item(15).ToString) Then
                lDate = Date.Now()
            Else
                lDate = CDate(iRow.Item(15))
            End If

            If String.IsNullOrEmpty(iRow.Item(0).ToString) Then
                lDesc = ""
            Else
                lDesc = CStr(iRow.Item(0))
            End If

            Dim lMapRow As TranMappings.MemoFieldsRow
            ' Each selected mapping adds one "Name=value" line taken from the column at its
            ' Position, and lines are joined with CRLF. For example, a selected Payee mapping at
            ' Position 10 gives "Payee=ABC", or "Payee=(Empty)" when that column is blank.
            For lIdx As Integer = 0 To iMemoFields.Count - 1
                lMapRow = CType(iMemoFields.Rows(lIdx), TranMappings.MemoFieldsRow)
                With lMapRow
                    If .Selected Then
                        If lChkMemo.Length > 0 Then lChkMemo &= vbCrLf
                        If Not String.IsNullOrEmpty(iRow.Item(.Position).ToString) Then
                            lChkMemo &= .Name & "=" & iRow.Item(.Position).ToString
                        Else
                            lChkMemo &= .Name & "=(Empty)"
                        End If
                    End If
                End With
            Next

            If String.IsNullOrEmpty(iRow.Item(10).ToString) Then
                lChkName = ""
            Else
                lChkName = CStr(iRow.Item(10))
            End If

            Dim lRTN As String
            Dim lAcct As String
            ' This is the same first-slash split as in AddDeposit, but here the left part is the
            ' account and the right part is the check number. For "1234/5678", lAcct is "1234" and
            ' lChkNum is "5678".
            Dim mIdx As Integer = iRow.Item(7).ToString.IndexOf("/")
            If (iRow.Item(7).ToString.Length - mIdx) > 0 And mIdx > 0 Then
                lAcct = iRow.Item(7).ToString.Substring(0, mIdx)
                lChkNum = iRow.Item(7).ToString.Substring(mIdx + 1).Trim
            ElseIf mIdx > 0 Then
                lAcct = iRow.Item(7).ToString.Substring(0, mIdx)
                lChkNum = ""
            Else
                lAcct = iRow.Item(7).ToString
                lChkNum = ""
            End If

            lChkInfo = "RTN=" & iRow.Item(6).ToString & "  Acct=" & lAcct & " Check Nbr=" & lChkNum

            Dim dv As New DataView(oBankTran_TB)
            ' Quotes in the description are doubled so the filter expression stays valid. If any
            ' row already has a TranID equal to that text, the CheckToDeposit row is skipped, but
            ' the Deposit row below is still added for every DEBIT row.
            dv.RowFilter = "TranID = '" & lDesc.Replace("'", "''") & "'"
            If dv.Count = 0 Then
                oBankTran_TB.AddBankTransactionsRow(lDate, "CheckToDeposit", lCost, lDesc, "", lDesc, iAcctName, False, "", lChkInfo, "", "", "", "", lChkName, "", "", "", "", False, False, False, "", "", "", "", "", "", "", "", "", "", "", CDec(0), "")
            End If
            oBankTran_TB.AddBankTransactionsRow(lDate, "Deposit", lDepAmt, lDesc, "", lDesc, iAcctName, False, "", lChkMemo, "", "", "", "", lChkName, "", "", "", "", False, False, False, "", "", "", "", "", "", "", "", "", "", "", CDec(0), "")

        Catch ex As Exception
            Logger.log.Error("Error Creatind Deposit.", ex)
            Throw New System.Exception("The parsing of the file input file failed.  Please retry or contact technical support.")
        End Try

    End Sub

End Module
