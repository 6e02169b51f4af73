Imports VelvoTix.CommonClasses
Imports VelvoTix.CommonClasses.CommonFucntions

Public Class CommonClassesTests

    ' The review screens look names up with "FullName like '" + FilterSafeString(value) + "'".
    ' Each value must find its own row, with no syntax error and no wildcard match.
    <Theory>
    <InlineData("O'Neil Supply")>
    <InlineData("Parts [old]")>
    <InlineData("100% Cotton")>
    <InlineData("A*B")>
    Public Sub FilterSafeString_FindsOnlyTheNamedRow(name As String)
        Dim accounts As New CommonTables.AccountsDataTable()
        For Each n In {"O'Neil Supply", "Parts [old]", "100% Cotton", "A*B", "AxB", "100 Cotton", "Parts old"}
            Dim row = accounts.NewAccountsRow()
            row.FullName = n
            accounts.AddAccountsRow(row)
        Next
        Dim view As New DataView(accounts)

        view.RowFilter = "FullName like '" & FilterSafeString(name) & "'"

        Assert.Equal(1, view.Count)
        Assert.Equal(name, view(0)("FullName"))
    End Sub

End Class
