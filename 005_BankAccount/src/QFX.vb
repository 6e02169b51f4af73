Imports System.Globalization
Imports VelvoTix.CommonClasses

''' <summary>
''' Reads QFX / OFX / QBO statements into the bank transaction table. The caller strips the line
''' breaks first, so OFX 1.x (SGML headers, tags without closing tags) and OFX 2.x (XML) are read
''' alike: a tag's value is the text after it up to the next "&lt;".
''' </summary>
Module QFX
    ''' <summary>
    ''' One AccountInfo per statement (STMTRS for bank accounts, CCSTMTRS for cards), in file order.
    ''' TranStart is the offset of the statement and TranEnd that of the next one (or the end of the
    ''' string), so Substring(TranStart, TranEnd - TranStart) holds that account's transactions.
    ''' </summary>
    Public Function _GetBankAcctsQFXFile(ByVal iFileString As String) As ArrayList
        Dim accts As New ArrayList
        Dim starts As New List(Of Integer)
        For Each tag In {"<STMTRS>", "<CCSTMTRS>"}
            Dim pos As Integer = iFileString.IndexOf(tag, StringComparison.OrdinalIgnoreCase)
            While pos >= 0
                starts.Add(pos)
                pos = iFileString.IndexOf(tag, pos + tag.Length, StringComparison.OrdinalIgnoreCase)
            End While
        Next
        starts.Sort()
        For i As Integer = 0 To starts.Count - 1
            Dim acct As New AccountInfo
            acct.TranStart = starts(i)
            acct.TranEnd = If(i + 1 < starts.Count, starts(i + 1), iFileString.Length)
            Dim stmt As String = iFileString.Substring(acct.TranStart, acct.TranEnd - acct.TranStart)
            acct.AcctID = TagValue(stmt, "ACCTID")
            acct.AcctType = If(stmt.StartsWith("<CC", StringComparison.OrdinalIgnoreCase), "CREDITCARD", TagValue(stmt, "ACCTTYPE"))
            accts.Add(acct)
        Next
        Return accts
    End Function

    Public Sub _ParseBankQFXFile(ByVal iFileString As String, ByRef iAcctName As String, ByRef bankTranTable As CommonTables.BankTransactionsDataTable, ByRef oStartDate As Date, ByRef oEndDate As Date, ByVal dedup As Boolean, ByVal usePayee As Boolean, ByVal useAccount As Boolean)
        ParseStatement(iFileString, iAcctName, bankTranTable, oStartDate, oEndDate, dedup, usePayee, "Deposit", "Check")
    End Sub

    Public Sub _ParseCCQFXFile(ByVal iFileString As String, ByRef iAcctName As String, ByRef bankTranTable As CommonTables.BankTransactionsDataTable, ByRef oStartDate As Date, ByRef oEndDate As Date, ByVal dedup As Boolean, ByVal usePayee As Boolean, ByVal useAccount As Boolean)
        ParseStatement(iFileString, iAcctName, bankTranTable, oStartDate, oEndDate, dedup, usePayee, "CC Credit", "CC")
    End Sub

    ''' <summary>
    ''' One row per STMTTRN, with the QIF parsers' defaults and rules: a positive amount takes
    ''' creditType and any other debitType, RefNo is the check number cut to its last 11 characters,
    ''' and the payee name is put before a memo that does not already hold it. With dedup a FITID seen
    ''' before in the string is skipped. OFX has no category, so useAccount has nothing to fill.
    ''' A string with no STMTTRN raises EmptyFileException; any other failure the generic error.
    ''' </summary>
    Private Sub ParseStatement(ByVal s As String, ByVal iAcctName As String, ByVal bankTranTable As CommonTables.BankTransactionsDataTable, ByRef oStartDate As Date, ByRef oEndDate As Date, ByVal dedup As Boolean, ByVal usePayee As Boolean, ByVal creditType As String, ByVal debitType As String)
        Logger.log.Debug("Enter:" + System.Reflection.MethodBase.GetCurrentMethod().Name)
        Dim found As Boolean = False
        Dim fitids As New List(Of String)
        Try
            Dim pos As Integer = s.IndexOf("<STMTTRN>", StringComparison.OrdinalIgnoreCase)
            While pos >= 0
                found = True
                Dim nextpos As Integer = s.IndexOf("<STMTTRN>", pos + 9, StringComparison.OrdinalIgnoreCase)
                ' SGML files may leave out the closing tag: the record then ends at the next record
                ' or at the end of the transaction list.
                Dim endpos As Integer = If(nextpos >= 0, nextpos, s.Length)
                For Each closing In {"</STMTTRN>", "</BANKTRANLIST>"}
                    Dim i As Integer = s.IndexOf(closing, pos, StringComparison.OrdinalIgnoreCase)
                    If i >= 0 And i < endpos Then endpos = i
                Next
                Dim rec As String = s.Substring(pos, endpos - pos)
                pos = nextpos

                Dim fitid As String = TagValue(rec, "FITID")
                If dedup And fitid.Length > 0 Then
                    If fitids.Contains(fitid) Then Continue While
                    fitids.Add(fitid)
                End If

                Dim bankTran As CommonTables.BankTransactionsRow = bankTranTable.NewBankTransactionsRow
                bankTran.Amount = 0.0F
                bankTran.TranDate = #1/1/1900#
                bankTran.Delete = False
                bankTran.Status = "Unmatched"
                bankTran.BankAcct = iAcctName
                bankTran.TxnID = " "
                Try
                    ' DTPOSTED is yyyyMMdd, optionally followed by a time and a time zone.
                    bankTran.TranDate = Date.ParseExact(TagValue(rec, "DTPOSTED").Substring(0, 8), "yyyyMMdd", CultureInfo.InvariantCulture)
                    If bankTran.TranDate < oStartDate Then oStartDate = bankTran.TranDate
                    If bankTran.TranDate > oEndDate Then oEndDate = bankTran.TranDate
                Catch ex As Exception
                    Logger.log.Error("Error parsing date of transaction " & fitid, ex)
                End Try
                Try
                    ' OFX allows a comma as the decimal mark.
                    bankTran.Amount = Decimal.Parse(TagValue(rec, "TRNAMT").Replace(",", "."), NumberStyles.Float, CultureInfo.InvariantCulture)
                Catch ex As Exception
                    Logger.log.Error("Error parsing amount of transaction " & fitid, ex)
                End Try
                bankTran.TranType = If(bankTran.Amount > 0, creditType, debitType)

                bankTran.RefNo = TagValue(rec, "CHECKNUM")
                If bankTran.RefNo.Length > 11 Then bankTran.RefNo = bankTran.RefNo.Substring(bankTran.RefNo.Length - 11, 11)
                If bankTran.RefNo.Equals("N/A") Then bankTran.RefNo = ""

                bankTran.Name = TagValue(rec, "NAME")
                If usePayee Then bankTran.Payee = bankTran.Name
                bankTran.Memo = TagValue(rec, "MEMO")
                If bankTran.Memo = "" Then
                    bankTran.Memo = bankTran.Name
                ElseIf bankTran.Name <> "" And Not bankTran.Memo.Contains(bankTran.Name) Then
                    bankTran.Memo = bankTran.Name + ":" + bankTran.Memo
                End If
                If bankTran.Name = "" Then bankTran.Name = " "

                bankTranTable.AddBankTransactionsRow(bankTran)
            End While
        Catch ex As Exception
            Logger.log.Error("Parsing of the QFX file failed.", ex)
            Throw New Exception("The parsing of the QFX failed.  Please retry or contact technical support.")
        End Try
        If Not found Then Throw New EmptyFileException
        Logger.log.Debug("Exit:" + System.Reflection.MethodBase.GetCurrentMethod().Name)
    End Sub

    ''' <summary>
    ''' Text after the first &lt;tag&gt; up to the next tag, entities decoded and trimmed; "" when
    ''' the tag is absent.
    ''' </summary>
    Private Function TagValue(ByVal s As String, ByVal tag As String) As String
        Dim i As Integer = s.IndexOf("<" & tag & ">", StringComparison.OrdinalIgnoreCase)
        If i < 0 Then Return ""
        i += tag.Length + 2
        Dim j As Integer = s.IndexOf("<"c, i)
        If j < 0 Then j = s.Length
        Return System.Net.WebUtility.HtmlDecode(s.Substring(i, j - i)).Trim()
    End Function
End Module
