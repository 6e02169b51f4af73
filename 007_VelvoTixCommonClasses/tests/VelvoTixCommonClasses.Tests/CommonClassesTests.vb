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

    ' An invoice and its lines written to XML come back through CommonTables unchanged.
    <Fact>
    Public Sub Invoice_WithLines_RoundTripsThroughXml()
        Dim ds As New CommonTables()
        Dim inv = ds.Invoice.NewInvoiceRow()
        inv.Customer = "Acme:Store 1"
        inv.RefNumber = "INV-1001"
        inv.TxnDate = New Date(2024, 3, 5)
        inv.DueAmt = 150.5D
        ds.Invoice.AddInvoiceRow(inv)
        ds.ItemLine.AddItemLineRow(ds.ItemLine.NewItemLineRow())
        ds.ItemLine(0).InvoiceRefNo = "INV-1001"
        ds.ItemLine(0).ItemRef = "Widget"
        ds.ItemLine(0).Amount = 150.5D
        Dim xml As New StringWriter()
        ds.WriteXml(xml, XmlWriteMode.WriteSchema)

        Dim back As New CommonTables()
        back.ReadXml(New StringReader(xml.ToString()))

        Assert.Equal(1, back.Invoice.Count)
        Assert.Equal("Acme:Store 1", back.Invoice(0).Customer)
        Assert.Equal(New Date(2024, 3, 5), back.Invoice(0).TxnDate)
        Assert.Equal(150.5D, back.Invoice(0).DueAmt)
        Assert.False(back.Invoice(0).ToBePrinted)
        Assert.Equal("Widget", back.ItemLine.Select("InvoiceRefNo = 'INV-1001'")(0)("ItemRef"))
    End Sub

End Class
