' Reads the text of a QIF export line by line and turns each record that ends in a "^" line into a
' row of the given transactions table. Two public routines walk the text the same way, one for
' bank exports and one for credit card exports. They differ in the header they look for, the
' transaction type labels, how the date range starts and when a finished row is added. The first
' character of each line picks the field it fills on a pending row. A "^" line finishes that row,
' fills blank fields, adds the row and starts a fresh one. Date lines go through ParseDate, which
' rewrites the text for the chosen culture, and each parsed date can widen the start and end dates
' passed back by reference.
Imports System.Globalization
Imports VelvoTix.CommonClasses

Module QIF
    ''' <summary>
    ''' Parses bank QIF text into bankTranTable. Every row gets iAcctName as its BankAcct.
    ''' oStartDate and oEndDate are only widened here and are not reset, so the caller's starting
    ''' values act as the seed. usePayee also copies each P line into Payee, and useAccount lets L
    ''' lines fill Account.
    ''' </summary>
    Public Sub _ParseBankQIFFile(ByVal iFileString As String, ByRef iAcctName As String, ByRef bankTranTable As CommonTables.BankTransactionsDataTable, ByRef oStartDate As Date, ByRef oEndDate As Date, ByVal idateformat As BankAcctCommon.QIFDateFormat, ByVal usePayee As Boolean, ByVal useAccount As Boolean)
        Logger.log.Debug("Enter:" + System.Reflection.MethodBase.GetCurrentMethod().Name)
        Dim firstletter As String = ""
        Dim datestr As String
        Dim linelen, index As Integer
        ' index2 holds the line feed that every search below uses to split lines.
        Dim index2 As Char
        Dim startpos, endpos As Integer
        Dim eolchar As Integer
        ' Keeps the date error message box to once per call, while every date failure is still
        ' logged.
        Dim errordatedisplayed As Boolean = False
        '-----------------------------------------------------------------------
        ' Open the input file and parse it into the data table.
        '-----------------------------------------------------------------------
        Try
            'Get and Parse the QIF statement (bank account)
            index = 0

            'initialize temp values
            index2 = vbLf

            'Skip past any leading blank lines.

            While iFileString.Chars(index) = index2
                ' If the text is empty or holds only line feeds, Chars runs past the end and
                ' throws, and the outer Catch turns that into the generic parse failure.
                index = index + 1
            End While

            'Eliminte blank lines before parsing.
            Dim newLines As String = index2 + index2
            ' Replace runs until no two line feeds stand together, since one pass only halves each
            ' run. CRLF blank lines are untouched because a CR sits between the two line feeds.
            While iFileString.Contains(newLines)
                iFileString = iFileString.Replace(newLines, index2)
            End While


            startpos = index
            ' endpos is the line feed that ends the first line. If no line feed exists, IndexOf
            ' gives -1, the Chars check below throws, and the call ends in the generic failure.
            endpos = iFileString.IndexOf(index2, startpos)

            'Get first line from file and set to firstletter
            If iFileString.Chars(endpos - 1) = vbCr Then
                ' For CRLF text, the CR before the line feed is dropped, so "!Type:Bank" followed
                ' by CR LF still compares equal to the header.
                firstletter = iFileString.Substring(startpos, endpos - startpos - 1)
            Else
                firstletter = iFileString.Substring(startpos, endpos - startpos)
            End If

            '----------------------------------------------------------------
            'First line contains !Type:Bank
            '----------------------------------------------------------------
            If firstletter <> "!Type:Bank" Then
                Dim iBanktxn As Integer
                ' If the header is not the first line, it is searched for anywhere after the
                ' start, and parsing resumes on the line after it.
                iBanktxn = iFileString.IndexOf("!Type:Bank", startpos)
                If iBanktxn > 0 Then
                    endpos = iFileString.IndexOf(index2, iBanktxn)
                Else
                    Dim vartmp As String
                    vartmp = index2 + "D"
                    ' With no header anywhere, this finds the first line that starts with D. The
                    ' shared step below then sets startpos to that line, so any text before the
                    ' first date is ignored. If no such line exists, IndexOf gives -1 and parsing
                    ' starts from position 0.
                    endpos = iFileString.IndexOf(vartmp, startpos)
                    startpos = endpos + 1
                End If
            Else
                startpos = endpos + 1
            End If
            'Find next line ending
            startpos = endpos + 1
            endpos = iFileString.IndexOf(index2, startpos)

            'First Transaction info.
            Dim bankTran As CommonTables.BankTransactionsRow
            ' The row stays detached from the table until AddBankTransactionsRow is called. Its
            ' defaults are amount 0, date 1/1/1900, empty reference and name, and status
            ' Unmatched, so a record that lacks a D or T line still has values. The same reset
            ' follows each "^" and the last-line handling.
            bankTran = bankTranTable.NewBankTransactionsRow
            bankTran.Amount = 0.0F
            bankTran.RefNo = "" 'Check Number
            bankTran.TranDate = "1/1/1900"
            bankTran.Name = "" 'Payee Name
            bankTran.Delete = False
            bankTran.Status = "Unmatched"
            bankTran.BankAcct = iAcctName
            bankTran.TxnID = ""

            ' Each pass takes the line from startpos to endpos, fills one field from its first
            ' character, then moves to the next line. The loop stops at the end of the text, at a
            ' line that begins with a line feed, or when no further line feed is found.
            While startpos < iFileString.Length

                eolchar = AscW(iFileString.Chars(endpos - 1))

                If iFileString.Chars(endpos - 1) = vbCr Then
                    firstletter = iFileString.Substring(startpos, endpos - startpos - 1)
                Else
                    firstletter = iFileString.Substring(startpos, endpos - startpos)
                End If

                ' An empty line becomes a single space, so firstletter(0) is valid. The space
                ' matches no case and leaves the row unchanged.
                If firstletter.Length = 0 Then
                    firstletter = " "
                End If

                Select Case firstletter(0)
                    Case "D"
                        Try
                            ' The date is reset before parsing. A failed parse therefore leaves
                            ' 1/1/1900 on the row, even if an earlier D line in the same record
                            ' had parsed.
                            bankTran.TranDate = #1/1/1900#
                            linelen = firstletter.Length
                            ' Strings.Right with length minus one drops the code letter, so
                            ' "D03/31/2007" gives "03/31/2007".
                            datestr = Strings.Right(firstletter, linelen - 1)

                            bankTran.TranDate = ParseDate(datestr, idateformat)
                            ' The start date moves only for dates after 1/1/2000. Because
                            ' ParseDate maps earlier dates to 1/1/1999, those dates never become
                            ' the start. The end date moves for any later date.
                            If bankTran.TranDate < oStartDate And bankTran.TranDate > #1/1/2000# Then
                                oStartDate = bankTran.TranDate
                            End If
                            If bankTran.TranDate > oEndDate Then
                                oEndDate = bankTran.TranDate
                            End If
                        Catch ex As Exception
                            If Not errordatedisplayed Then
                                errordatedisplayed = True
                                ' The message box shows the first bad date text once per call, and
                                ' the log call below records every failure.
                                MsgBox("Invalid date format found in QIF. Received date format of [" & datestr & "].  If Windows settings are non-US, please see preferences to change date formats.", MsgBoxStyle.OkOnly)

                            End If
                            Logger.log.Error("Error Parsing date of transaction.", ex)
                        End Try
                    Case "P"
                        linelen = firstletter.Length
                        ' The payee text is trimmed. It also goes to Payee when usePayee is set.
                        bankTran.Name = Strings.Right(firstletter, linelen - 1)
                        bankTran.Name = bankTran.Name.Trim()
                        If usePayee Then
                            bankTran.Payee = bankTran.Name
                        End If
                    Case "L"
                        ' Without useAccount, L lines leave Account as it is.
                        If useAccount Then
                            linelen = firstletter.Length
                            bankTran.Account = Strings.Right(firstletter, linelen - 1)
                            bankTran.Account = bankTran.Account.Trim()
                        End If
                    Case "T"
                        Try
                            linelen = firstletter.Length
                            ' The amount is read with a dot for decimals whatever the culture. A failed
                            ' conversion is only logged, and the amount keeps its prior value (0
                            ' on a fresh row). A positive amount clears Account, so a category
                            ' from an L line before the T line is lost while one after it is kept.
                            ' Zero counts as a Check.
                            bankTran.Amount = Decimal.Parse(Strings.Right(firstletter, linelen - 1), NumberStyles.Any, CultureInfo.InvariantCulture)
                            If bankTran.Amount > 0 Then
                                bankTran.TranType = "Deposit"
                                bankTran.Account = ""
                            Else
                                bankTran.TranType = "Check"
                            End If
                        Catch ex As Exception
                            Logger.log.Error("Error Parsing amount in transaction.", ex)
                        End Try
                    Case "N"
                        linelen = firstletter.Length
                        bankTran.RefNo = Strings.Right(firstletter, linelen - 1)
                        ' Only the last 11 characters are kept, so "12345678901234" gives
                        ' "45678901234". A reference of "N/A" becomes empty.
                        If bankTran.RefNo.Length > 11 Then
                            bankTran.RefNo = bankTran.RefNo.Substring(bankTran.RefNo.Length - 11, 11)
                        End If
                        If bankTran.RefNo.Equals("N/A") Then
                            bankTran.RefNo = ""
                        End If
                    Case "M"
                        linelen = firstletter.Length
                        ' A memo is kept only when at least two characters follow the M, spaces
                        ' included before the trim. "MX" gives an empty memo.
                        If linelen - 1 > 1 Then
                            bankTran.Memo = Strings.Right(firstletter, linelen - 1)
                            bankTran.Memo = bankTran.Memo.Trim()
                        Else
                            bankTran.Memo = ""
                        End If
                    Case "!"
                        ' An account block is skipped. startpos lands just past the next "^" and
                        ' endpos on the line feed that ends that line, and the shared step after
                        ' the Select then moves on to the following line. A repeated type header
                        ' leaves the row unchanged.
                        If firstletter.Contains("!Account") Then
                            'skip account information 
                            startpos = iFileString.IndexOf("^", startpos) + 1
                            endpos = iFileString.IndexOf(index2, startpos)
                        ElseIf firstletter.Contains("!Type:Bank") Then
                            linelen = firstletter.Length
                        End If
                    Case "^"
                        ' A "^" line closes the record. In Visual Basic, comparing a string with =
                        ' Nothing is also true for "", so these checks catch empty values as well
                        ' as missing ones. For example, the default empty Name becomes " ".
                        If bankTran.RefNo = Nothing Then
                            bankTran.RefNo = ""
                        End If
                        bankTran.Delete = False
                        bankTran.BankAcct = iAcctName

                        If bankTran.TranType = "" Then
                            bankTran.TranType = " "
                        End If

                        ' When Memo is blank it takes the payee name, or "" if there is none. A
                        ' blank TranType or TxnID becomes a single space.
                        If bankTran.Memo = Nothing Then
                            If bankTran.Name <> Nothing Then
                                bankTran.Memo = bankTran.Name
                            Else
                                bankTran.Memo = ""
                            End If
                        End If
                        If bankTran.Name = Nothing Then
                            bankTran.Name = " "
                        Else
                            If bankTran.Memo = Nothing Then
                                bankTran.Memo = bankTran.Name
                            Else
                                ' Check to add Name and Memo together
                                ' Prepend the name if it is unique and not part of memo 
                                If Not (bankTran.Name.Equals(bankTran.Memo) Or bankTran.Memo.Contains(bankTran.Name)) Then
                                    ' For example, Name "Grocer" and Memo "weekly" give
                                    ' "Grocer:weekly". A Memo of "Grocer refund" already contains
                                    ' the name and stays as it is.
                                    bankTran.Memo = bankTran.Name + ":" + bankTran.Memo
                                End If
                            End If
                        End If

                        If bankTran.TxnID = Nothing Then
                            bankTran.TxnID = " "
                        End If

                        bankTran.BankAcct = iAcctName

                        ' Status is Error only when the date is null. A date that failed to parse
                        ' still holds 1/1/1900 and is marked Unmatched.
                        If bankTran.IsTranDateNull Then
                            bankTran.Status = "Error"
                            bankTran.Message = "Error Parsing Transaction"
                        Else
                            bankTran.Status = "Unmatched"
                        End If
                        If Not bankTran.IsAmountNull And Not bankTran.IsTranDateNull Then
                            ' The bank "^" path checks only for null amount and date. The
                            ' last-line path below also drops rows that still hold both defaults.
                            bankTranTable.AddBankTransactionsRow(bankTran)
                        End If

                        'Next Bank transaction
                        'First Transaction info.
                        bankTran = bankTranTable.NewBankTransactionsRow
                        bankTran.Amount = 0.0F
                        bankTran.RefNo = "" 'Check Number
                        bankTran.TranDate = "1/1/1900"
                        bankTran.Name = "" 'Payee Name
                        bankTran.Delete = False
                        bankTran.Status = "Unmatched"
                        bankTran.BankAcct = iAcctName
                        bankTran.TxnID = ""
                    Case vbLf
                        Exit While
                End Select

                ' Clears the current line before the next one is read.
                firstletter = Nothing

                'Set new start postion
                startpos = endpos + 1
                'Find next line ending
                endpos = iFileString.IndexOf(index2, startpos)
                ' When no line feed follows the new start, the pending row is finished with the
                ' same rules as a "^" line and the loop ends. Text after the last line feed is not
                ' dispatched as a field.
                If endpos = -1 Then

                    'handle last line of file.
                    If bankTran.RefNo = Nothing Then
                        bankTran.RefNo = ""
                    End If
                    bankTran.Delete = False
                    bankTran.BankAcct = iAcctName

                    If bankTran.TranType = "" Then
                        bankTran.TranType = " "
                    End If

                    If bankTran.Memo = Nothing Then
                        If bankTran.Name <> Nothing Then
                            bankTran.Memo = bankTran.Name
                        Else
                            bankTran.Memo = ""
                        End If
                    End If
                    If bankTran.Name = Nothing Then
                        bankTran.Name = " "
                    Else
                        If bankTran.Memo = Nothing Then
                            bankTran.Memo = bankTran.Name
                        Else
                            ' Check to add Name and Memo together
                            ' Prepend the name if it is unique and not part of memo 
                            If Not (bankTran.Name.Equals(bankTran.Memo) Or bankTran.Memo.Contains(bankTran.Name)) Then
                                bankTran.Memo = bankTran.Name + ":" + bankTran.Memo
                            End If
                        End If
                    End If

                    If bankTran.TxnID = Nothing Then
                        bankTran.TxnID = " "
                    End If

                    bankTran.BankAcct = iAcctName

                    If bankTran.IsTranDateNull Then
                        bankTran.Status = "Error"
                        bankTran.Message = "Error Parsing Transaction"
                    Else
                        bankTran.Status = "Unmatched"
                    End If
                    ' The row is added unless the amount is null, or it still holds the defaults
                    ' (amount 0, date 1/1/1900) left after a closing "^".
                    If Not bankTran.IsAmountNull And Not (bankTran.Amount = 0 And bankTran.TranDate = #1/1/1900#) Then
                        bankTranTable.AddBankTransactionsRow(bankTran)
                    End If

                    'Next Bank transaction
                    'First Transaction info.
                    bankTran = bankTranTable.NewBankTransactionsRow
                    ' This fresh row is never added, so it is discarded when the method returns.
                    bankTran.Amount = 0.0F
                    bankTran.RefNo = "" 'Check Number
                    bankTran.TranDate = "1/1/1900"
                    bankTran.Name = "" 'Payee Name
                    bankTran.Delete = False
                    bankTran.Status = "Unmatched"
                    bankTran.BankAcct = iAcctName
                    bankTran.TxnID = ""


                    Exit While
                End If

                ' A line with one character before its line feed, such as the lone CR of a CRLF
                ' blank line, is skipped unless that character is "^".
                If (endpos - startpos = 1) And iFileString.Chars(startpos) <> "^" Then
                    'skip blank lines
                    startpos = endpos + 1
                    endpos = iFileString.IndexOf(index2, startpos)
                End If

                ' Parsing stops once the start runs past the text or lands on a line feed.
                If startpos < iFileString.Length Then
                    If iFileString.Chars(startpos) = vbLf Then
                        Exit While
                    End If
                Else
                    Exit While
                End If

            End While
        Catch ex As Exception
            Logger.log.Error("Error Parsing QIF File.", ex)
            ' The original exception is logged, but it is not attached to the new one, so callers
            ' see only this message.
            Throw New Exception("The parsing of the QIF failed.  Please retry or contact technical support.")
        End Try

        Logger.log.Debug("Exit:" + System.Reflection.MethodBase.GetCurrentMethod().Name)

    End Sub

    ''' <summary>
    ''' Parses credit card QIF text into bankTranTable by the same line walk as the bank routine. It
    ''' resets the date range itself, ignoring the caller's values. It does not search elsewhere for
    ''' its header, and it treats "C*" lines as blank. It labels rows "CC Credit" or "CC", and it
    ''' drops rows that still hold the defaults at every "^".
    ''' </summary>
    Public Sub _ParseCCQIFFile(ByVal iFileString As String, ByRef iAcctName As String, ByRef bankTranTable As CommonTables.BankTransactionsDataTable, ByRef oStartDate As Date, ByRef oEndDate As Date, ByVal idateformat As BankAcctCommon.QIFDateFormat, ByVal usePayee As Boolean, ByVal useAccount As Boolean)
        Logger.log.Debug("Enter:" + System.Reflection.MethodBase.GetCurrentMethod().Name)
        Dim firstletter As String = ""
        Dim datestr As String
        Dim linelen, index As Integer
        Dim index2 As Char
        Dim startpos, endpos As Integer
        Dim eolchar As Integer
        Dim errordatedisplayed As Boolean = False
        '-----------------------------------------------------------------------
        ' Open the input file and parse it into the data table.
        '-----------------------------------------------------------------------
        Try

            'holds the date range of the file.
            oStartDate = #1/1/2100#
            ' With this seed, the first parsed date after 1/1/2000, for example 3/15/2013, becomes
            ' both start and end. A file with only earlier dates returns a start of 1/1/2100.
            oEndDate = #1/1/1900#

            index = 0

            'initialize temp values
            index2 = vbLf

            'Skip past any leading blank lines.

            While iFileString.Chars(index) = index2
                ' Leading line feeds are skipped here. Text that is empty or holds only line feeds
                ' throws into the generic failure.
                index = index + 1
            End While

            'Eliminate blank lines before parsing.
            Dim newLines As String = index2 + index2
            While iFileString.Contains(newLines)
                iFileString = iFileString.Replace(newLines, index2)
            End While


            startpos = index
            endpos = iFileString.IndexOf(index2, startpos)

            'Get first line from file and set to firstletter
            If iFileString.Chars(endpos - 1) = vbCr Then
                firstletter = iFileString.Substring(startpos, endpos - startpos - 1)
            Else
                firstletter = iFileString.Substring(startpos, endpos - startpos)
            End If

            '----------------------------------------------------------------
            'Check First line contains !Type:CCard
            '----------------------------------------------------------------
            If firstletter <> "!Type:CCard" Then
                Dim tmpstr As String
                tmpstr = index2 + "D"
                ' If "!Type:CCard" is not the first line, parsing jumps to the first line that
                ' begins with D. The header is not looked for further down.
                endpos = iFileString.IndexOf(tmpstr, startpos)
                startpos = endpos + 1
            Else
                startpos = endpos + 1
            End If


            'Find next line ending
            startpos = endpos + 1
            ' endpos is now the line feed that ends the first line to parse.
            endpos = iFileString.IndexOf(index2, startpos)



            'First CC Transaction info.
            Dim bankTran As CommonTables.BankTransactionsRow
            ' A detached row with the same defaults as the bank routine. It joins the table only
            ' through AddBankTransactionsRow.
            bankTran = bankTranTable.NewBankTransactionsRow
            bankTran.Amount = 0.0F
            bankTran.RefNo = "" 'Check Number or transfer name
            bankTran.TranDate = "1/1/1900"
            bankTran.Name = "" 'Payee Name
            bankTran.Delete = False
            bankTran.Status = "Unmatched"
            bankTran.BankAcct = iAcctName
            bankTran.TxnID = ""


            While startpos < iFileString.Length

                eolchar = AscW(iFileString.Chars(endpos - 1))

                If iFileString.Chars(endpos - 1) = vbCr Then
                    firstletter = iFileString.Substring(startpos, endpos - startpos - 1)
                Else
                    firstletter = iFileString.Substring(startpos, endpos - startpos)
                End If


                ' An empty line becomes a space that matches no case.
                If firstletter.Length = 0 Then
                    firstletter = " "
                End If

                ' A "C*" (cleared) line matches no field code, so the record goes on to its "^".
                If firstletter.Equals("C*") Then
                    firstletter = " "
                End If

                Select Case firstletter(0)
                    Case "D"
                        Try
                            ' Reset first, so a failed parse leaves 1/1/1900 on the row.
                            bankTran.TranDate = #1/1/1900#
                            linelen = firstletter.Length
                            datestr = Strings.Right(firstletter, linelen - 1)
                            bankTran.TranDate = ParseDate(datestr, idateformat)

                            If bankTran.TranDate < oStartDate And bankTran.TranDate > #1/1/2000# Then
                                oStartDate = bankTran.TranDate
                            End If
                            ' Because the end date is seeded at 1/1/1900, a 1/1/1999 result from
                            ' ParseDate can still become the end date.
                            If bankTran.TranDate > oEndDate Then
                                oEndDate = bankTran.TranDate
                            End If
                        Catch ex As Exception
                            If Not errordatedisplayed Then
                                errordatedisplayed = True
                                MsgBox("Invalid date format found in QIF. Received date format of [" & datestr & "].  If Windows settings are non-US, please see preferences to change date formats.", MsgBoxStyle.OkOnly)

                            End If
                            ' The whole line, code letter included, is logged with each date
                            ' failure.
                            Logger.log.Error("Error parsing date: " + firstletter, ex)
                        End Try
                    Case "P"
                        linelen = firstletter.Length
                        bankTran.Name = Strings.Right(firstletter, linelen - 1)
                        bankTran.Name = bankTran.Name.Trim()
                        If usePayee Then
                            bankTran.Payee = bankTran.Name
                        End If
                    Case "L"
                        If useAccount Then
                            linelen = firstletter.Length
                            bankTran.Account = Strings.Right(firstletter, linelen - 1)
                            bankTran.Account = bankTran.Account.Trim()
                        End If
                    Case "T"
                        Try
                            linelen = firstletter.Length
                            ' "T-45.10" gives -45.10 with type CC. With NumberStyles.Any,
                            ' "T1,234.56" gives 1234.56 with type CC Credit, and Account is
                            ' cleared. A failed parse is only logged, and the amount keeps its
                            ' prior value.
                            bankTran.Amount = Decimal.Parse(Strings.Right(firstletter, linelen - 1), NumberStyles.Any, CultureInfo.InvariantCulture)
                            If bankTran.Amount > 0 Then
                                bankTran.TranType = "CC Credit"
                                bankTran.Account = ""
                            Else
                                bankTran.TranType = "CC"
                            End If
                        Catch ex As Exception
                            Logger.log.Error("Error parsing amount: " + firstletter, ex)
                        End Try
                    Case "N"
                        linelen = firstletter.Length
                        bankTran.RefNo = Strings.Right(firstletter, linelen - 1)
                        If bankTran.RefNo.Length > 11 Then
                            ' Keeps the last 11 characters and blanks "N/A", as in the bank
                            ' routine.
                            bankTran.RefNo = bankTran.RefNo.Substring(bankTran.RefNo.Length - 11, 11)
                        End If
                        If bankTran.RefNo.Equals("N/A") Then
                            bankTran.RefNo = ""
                        End If
                    Case "!"
                        If firstletter.Contains("!Account") Then
                            'skip account information
                            startpos = iFileString.IndexOf("^", startpos) + 1
                            endpos = iFileString.IndexOf(index2, startpos)
                        ElseIf firstletter.Contains("!Type:CCard") Then
                            linelen = firstletter.Length
                        End If
                    Case "M"
                        linelen = firstletter.Length
                        ' A memo needs at least two characters after the M, or it is set to empty.
                        If linelen - 1 > 1 Then
                            bankTran.Memo = Strings.Right(firstletter, linelen - 1)
                            bankTran.Memo = bankTran.Memo.Trim()
                        Else
                            bankTran.Memo = ""
                        End If
                    Case "^"
                        ' Same finishing rules as the bank "^" case. The = Nothing tests also
                        ' match empty strings.
                        If bankTran.RefNo = Nothing Then
                            bankTran.RefNo = ""
                        End If
                        bankTran.Delete = False
                        bankTran.BankAcct = iAcctName

                        If bankTran.TranType = "" Then
                            bankTran.TranType = " "
                        End If

                        If bankTran.Memo = Nothing Then
                            If bankTran.Name <> Nothing Then
                                bankTran.Memo = bankTran.Name
                            Else
                                bankTran.Memo = ""
                            End If
                        End If
                        If bankTran.Name = Nothing Then
                            bankTran.Name = " "
                        Else
                            If bankTran.Memo = Nothing Then
                                bankTran.Memo = bankTran.Name
                            Else
                                ' Check to add Name and Memo together
                                ' Prepend the name if it is unique and not part of memo 
                                If Not (bankTran.Name.Equals(bankTran.Memo) Or bankTran.Memo.Contains(bankTran.Name)) Then
                                    ' The name is prepended only when the memo neither equals it
                                    ' nor contains it.
                                    bankTran.Memo = bankTran.Name + ":" + bankTran.Memo
                                End If
                            End If
                        End If

                        If bankTran.TxnID = Nothing Then
                            bankTran.TxnID = " "
                        End If

                        bankTran.BankAcct = iAcctName
                        ' Error status is set only for a null date.
                        If bankTran.IsTranDateNull Then
                            bankTran.Status = "Error"
                            bankTran.Message = "Error Parsing Transaction"
                        Else
                            bankTran.Status = "Unmatched"
                        End If
                        ' Besides the null checks, a row still holding both defaults (amount 0,
                        ' date 1/1/1900) is dropped.
                        If Not bankTran.IsAmountNull And Not bankTran.IsTranDateNull And Not (bankTran.Amount = 0 And bankTran.TranDate = #1/1/1900#) Then
                            bankTranTable.AddBankTransactionsRow(bankTran)
                        End If

                        'First Transaction info.
                        bankTran = bankTranTable.NewBankTransactionsRow
                        bankTran.Amount = 0.0F
                        bankTran.RefNo = "" 'Check Number
                        bankTran.TranDate = "1/1/1900"
                        bankTran.Name = "" 'Payee Name
                        bankTran.Delete = False
                        bankTran.Status = "Unmatched"
                        bankTran.BankAcct = iAcctName
                        bankTran.TxnID = ""
                    Case vbLf
                        Exit While
                End Select


                firstletter = Nothing 'do not convert to string 

                'Set new start postion
                startpos = endpos + 1
                'Find next line ending
                endpos = iFileString.IndexOf(index2, startpos)
                ' At the last line feed, the pending row is finished and added under the same rule
                ' as "^", and then parsing stops.
                If endpos = -1 Then

                    'handle last line of file.
                    If bankTran.RefNo = Nothing Then
                        bankTran.RefNo = ""
                    End If
                    bankTran.Delete = False
                    bankTran.BankAcct = iAcctName

                    If bankTran.TranType = "" Then
                        bankTran.TranType = " "
                    End If

                    If bankTran.Memo = Nothing Then
                        If bankTran.Name <> Nothing Then
                            bankTran.Memo = bankTran.Name
                        Else
                            bankTran.Memo = ""
                        End If
                    End If
                    If bankTran.Name = Nothing Then
                        bankTran.Name = " "
                    Else
                        If bankTran.Memo = Nothing Then
                            bankTran.Memo = bankTran.Name
                        Else
                            ' Check to add Name and Memo together
                            ' Prepend the name if it is unique and not part of memo 
                            If Not (bankTran.Name.Equals(bankTran.Memo) Or bankTran.Memo.Contains(bankTran.Name)) Then
                                bankTran.Memo = bankTran.Name + ":" + bankTran.Memo
                            End If
                        End If
                    End If

                    If bankTran.TxnID = Nothing Then
                        bankTran.TxnID = " "
                    End If

                    bankTran.BankAcct = iAcctName
                    If bankTran.IsTranDateNull Then
                        bankTran.Status = "Error"
                        bankTran.Message = "Error Parsing Transaction"
                    Else
                        bankTran.Status = "Unmatched"
                    End If
                    If Not bankTran.IsAmountNull And Not bankTran.IsTranDateNull And Not (bankTran.Amount = 0 And bankTran.TranDate = #1/1/1900#) Then
                        bankTranTable.AddBankTransactionsRow(bankTran)
                    End If

                    'Next Bank transaction
                    'First Transaction info.
                    bankTran = bankTranTable.NewBankTransactionsRow
                    bankTran.Amount = 0.0F
                    bankTran.RefNo = "" 'Check Number
                    bankTran.TranDate = "1/1/1900"
                    bankTran.Name = "" 'Payee Name
                    bankTran.Delete = False
                    bankTran.Status = "Unmatched"
                    bankTran.BankAcct = iAcctName
                    bankTran.TxnID = ""

                    Exit While
                End If


                ' A one-character line other than "^" is skipped, which covers CRLF blank lines.
                If (endpos - startpos = 1) And iFileString.Chars(startpos) <> "^" Then
                    'skip blank lines
                    startpos = endpos + 1
                    endpos = iFileString.IndexOf(index2, startpos)
                End If

                ' Stops when the start passes the end of the text or sits on a line feed.
                If startpos < iFileString.Length Then
                    If iFileString.Chars(startpos) = vbLf Then
                        Exit While
                    End If
                Else
                    Exit While
                End If

            End While
        Catch ex As Exception
            Logger.log.Error("Parsing of the QIF file failed.", ex)
            ' Only this generic message reaches the caller. The details go to the log.
            Throw New Exception("The parsing of the QIF failed.  Please retry or contact technical support.")
        End Try
        Logger.log.Debug("Exit:" + System.Reflection.MethodBase.GetCurrentMethod().Name)

    End Sub

    ''' <summary>
    ''' Turns the text after a D code into a Date. It picks a culture name from idateformat,
    ''' rewrites the text into a slash-separated form for that culture, and parses it with that
    ''' culture. Any result before 2000 comes back as 1/1/1999. Text that is too short or cannot be
    ''' parsed throws, and each caller catches that per line.
    ''' </summary>
    Private Function ParseDate(ByVal iDate As String, ByVal idateformat As BankAcctCommon.QIFDateFormat) As Date
        Dim newdate As String = ""
        Dim culture As String = ""
        Dim rtnDate As Date
        If idateformat = BankAcctCommon.QIFDateFormat.LOCAL Then
            ' LOCAL uses the application culture's name. If that name is en-ZA, en-GB or en-US,
            ' the matching branch below runs, and otherwise the default branch runs and parsing
            ' uses that culture. If idateformat matches no value here, culture stays empty.
            culture = My.Application.Culture.Name
        ElseIf idateformat = BankAcctCommon.QIFDateFormat.SA Then
            culture = "en-ZA"
        ElseIf idateformat = BankAcctCommon.QIFDateFormat.UK Then
            culture = "en-GB"
        ElseIf idateformat = BankAcctCommon.QIFDateFormat.US Then
            culture = "en-US"
        End If

        Select Case culture
            ' For South African text that contains "/", only an apostrophe is turned into a slash,
            ' so "2008/06/04" is unchanged and "6/4'08" becomes "6/4/08".
            Case "en-ZA"
                'ZA handling
                'if iDate contains a / then check if it is 2008/11/20, 2008/11/20, 2008/20/11, or 20/11/2008 or 11/20/2008, or 11/20/08
                '10/4/13 - updating for new formats in ZA
                '                15/10/2013
                '                2008/06/04
                '                2013/06/15
                If iDate.Contains("/") Then
                    'it is 2008/11/20, 2008/11/20, 2008/20/11, or 20/11/2008 or 11/20/2008, or 11/20/08
                    newdate = iDate.Replace("'", "/")
                Else
                    'it is the number format
                    'it is either 20131031 (year MMD if date < 10)
                    If iDate.Length = 8 Then
                        ' An eight-digit value is read as year, month, day: "20131031" becomes
                        ' "2013/10/31".
                        newdate = iDate.Substring(0, 4) & "/" & iDate.Substring(4, 2) & "/" & iDate.Substring(6, 2)
                    Else
                        ' Other lengths use only the first six characters, in pairs: "131031"
                        ' becomes "13/10/31".
                        newdate = iDate.Substring(0, 2) & "/" & iDate.Substring(2, 2) & "/" & iDate.Substring(4, 2)
                    End If

                End If
            ' For UK text, an apostrophe becomes a slash in slashed dates and dashes become
            ' slashes ("20-11-2008" gives "20/11/2008"). Bare digits are split as two, two and the
            ' rest ("20112008" gives "20/11/2008"), and the result is parsed as en-GB.
            Case "en-GB"
                'UK handling
                'if iDate contains a / then check if it is 20/8/2013 , 
                '11/18/1996 
                If iDate.Contains("/") Then
                    'it is 20/11/2008
                    newdate = iDate.Replace("'", "/")
                ElseIf iDate.Contains("-") Then
                    'it is 20/11/2008
                    newdate = iDate.Replace("-", "/")
                Else
                    'it is the number format
                    newdate = iDate.Substring(0, 2) & "/" & iDate.Substring(2, 2) & "/" & iDate.Substring(4, iDate.Length - 4)
                End If
            ' The US branch rewrites the text the same way as the UK branch but parses it as
            ' en-US, so "03312007" becomes "03/31/2007".
            Case "en-US"
                'US handling
                'if iDate contains a / then check if it is 
                ' 4:22:19 PM  2/24/2013
                '11/18/1996 
                '3/31/2007 
                If iDate.Contains("/") Then
                    'it is 20/11/2008
                    newdate = iDate.Replace("'", "/")
                ElseIf iDate.Contains("-") Then
                    'it is 20/11/2008
                    newdate = iDate.Replace("-", "/")
                Else
                    'it is the number format
                    newdate = iDate.Substring(0, 2) & "/" & iDate.Substring(2, 2) & "/" & iDate.Substring(4, iDate.Length - 4)
                End If
            ' For any other culture, including an empty name, the text is rewritten as in the UK
            ' branch and parsed with that culture.
            Case Else
                'default handling
                If iDate.Contains("/") Then
                    'it is 20/11/2008
                    newdate = iDate.Replace("'", "/")
                ElseIf iDate.Contains("-") Then
                    'it is 20/11/2008
                    newdate = iDate.Replace("-", "/")
                Else
                    'it is the number format
                    newdate = iDate.Substring(0, 2) & "/" & iDate.Substring(2, 2) & "/" & iDate.Substring(4, iDate.Length - 4)
                End If
        End Select

        ' An empty culture name gives the invariant culture.
        Dim newculture As New CultureInfo(culture)
        ' Date.Parse throws a FormatException on text it cannot read. Short digit strings make
        ' Substring throw before this point.
        rtnDate = Date.Parse(newdate, newculture, DateTimeStyles.None)
        ' For example, "12/31/1998" parses and then becomes 1/1/1999. The callers' start-date
        ' checks require a date after 1/1/2000, so these dates never set the start.
        If rtnDate < #1/1/2000# Then
            rtnDate = #1/1/1999#
        End If


        Return rtnDate

    End Function

End Module
