' Turns QuickBooks responses obtained through the QBFC library into the application's typed data
' tables. It also sends two kinds of requests of its own: one defines custom data extensions and
' one reads the vendor list in blocks. The two item parsers walk the same item union, picking
' fields per item type and giving each type a fixed sort order from 0 to 11, then indent sub-items
' by two columns per level within a 40-column display name. CreateExtension and GetVendors both
' need QBSessionMgr to be connected first, build their message sets through GetLatestMsgSetRequest
' with continue-on-error, and write the request and response XML to the debug log. The parsers log
' any failure and throw it on; GetVendors does the same, except that per-vendor errors are logged
' and that vendor is skipped.
Imports QBFC13Lib
Imports VelvoTix.CommonClasses

Partial Public Class QBProvider
    Inherits AcctingBaseClass.AcctSoftBaseClass


    ''' <summary>
    ''' Builds one combo-display row per item in an item query response and keeps the QuickBooks
    ''' identifiers (ListID, edit sequence, created and modified times) that ReturnItemTable leaves
    ''' out. The response's Detail must be an item return list, and a response with no detail yields
    ''' an empty table.
    ''' </summary>
    Private Function ParseItemResponse(ByVal i_response As IResponse) As CommonTables.ComboDisplayDataTable
        log.Debug("Enter:" + System.Reflection.MethodBase.GetCurrentMethod().Name)
        Try
            Dim ItemList As IORItemRetList
            ' Detail comes back as Object, so this assignment relies on the request having been an
            ' item query; any other detail type fails the cast and ends up in the Catch below.
            ItemList = i_response.Detail()
            Dim ItemLoop As Object
            Dim ItemRet As IORItemRet

            Dim ItemService As IItemServiceRet
            Dim ItemInventory As IItemInventoryRet
            Dim ItemNonInv As IItemNonInventoryRet
            Dim ItemInvAssembly As IItemInventoryAssemblyRet
            Dim ItemSalesTaxGroup As IItemSalesTaxGroupRet
            Dim ItemSalesTax As IItemSalesTaxRet
            Dim ItemPayment As IItemPaymentRet
            Dim ItemDiscount As IItemDiscountRet
            Dim ItemGroup As IItemGroupRet
            Dim ItemSubtotal As IItemSubtotalRet
            Dim ItemOtherCharge As IItemOtherChargeRet
            Dim ItemFixedAsset As IItemFixedAssetRet
            Dim ItemDescription As String
            Dim ItemName As String
            Dim DisplayName As String
            Dim DataType As String
            Dim SubLevel As Integer
            Dim Custom1 As String
            Dim ListID As String
            Dim EditSeq As String
            Dim TimeCreated As String
            Dim TimeModified As String
            Dim template As String
            Dim x As Integer
            Dim y As Integer
            Dim SortOrder As Integer

            Dim VendorTable As CommonTables.ComboDisplayDataTable
            VendorTable = New CommonTables.ComboDisplayDataTable

            ' A Nothing list means the query matched no items, and the empty table is returned.
            If Not ItemList Is Nothing Then
                For ItemLoop = 0 To ItemList.Count - 1
                    ItemRet = ItemList.GetAt(ItemLoop)
                    ' The string fields are reset for every item so values from the previous item
                    ' cannot carry into a type that does not set them; Custom1 in particular is
                    ' filled only for service items.
                    ItemDescription = ""
                    ItemName = ""
                    Custom1 = ""
                    ListID = ""
                    EditSeq = ""
                    TimeCreated = ""
                    TimeModified = ""
                    ' Each branch reads from the one member of the item union that ortype names
                    ' and copies the fields that type offers.
                    Select Case ItemRet.ortype
                        Case ENORItemRet.orirItemServiceRet
                            ItemService = ItemRet.ItemServiceRet
                            ' Service items take their description from FullName; the separate
                            ' Name is read only when a sublevel is reported, below.
                            ItemDescription = ItemService.FullName.GetValue
                            ' Each level of the sales-or-purchase description path may be absent,
                            ' so it is checked step by step and Custom1 stays empty when any level
                            ' is missing.
                            If Not ItemService.ORSalesPurchase Is Nothing Then
                                If Not ItemService.ORSalesPurchase.SalesOrPurchase Is Nothing Then
                                    If Not ItemService.ORSalesPurchase.SalesOrPurchase.Desc Is Nothing Then
                                        Custom1 = ItemService.ORSalesPurchase.SalesOrPurchase.Desc.GetValue
                                    End If
                                End If
                            End If

                            DataType = "Service"
                            ' SortOrder is a fixed rank per item type, 0 for services up to 11 for
                            ' sales tax groups, so consumers can group rows by type in this order.
                            SortOrder = 0
                            ' When no sublevel is reported the item is treated as top level, and
                            ' its full name also serves as its short name.
                            If Not ItemService.Sublevel Is Nothing Then
                                SubLevel = ItemService.Sublevel.GetValue
                                ItemName = ItemService.Name.GetValue
                            Else
                                SubLevel = 0
                                ItemName = ItemDescription
                            End If

                            ListID = ItemService.ListID.GetValue
                            ' EditSequence and the timestamps are stored as text; the timestamps
                            ' come from ToString, so their format follows the current culture.
                            EditSeq = ItemService.EditSequence.GetValue.ToString
                            TimeCreated = ItemService.TimeCreated.GetValue.ToString
                            TimeModified = ItemService.TimeModified.GetValue.ToString

                        Case ENORItemRet.orirItemInventoryRet
                            ItemInventory = ItemRet.ItemInventoryRet
                            ItemDescription = ItemInventory.FullName.GetValue

                            DataType = "Inventory Part"
                            SortOrder = 1
                            If Not ItemInventory.Sublevel Is Nothing Then
                                SubLevel = ItemInventory.Sublevel.GetValue
                                ItemName = ItemInventory.Name.GetValue
                            Else
                                SubLevel = 0
                                ItemName = ItemDescription
                            End If

                            ListID = ItemInventory.ListID.GetValue
                            EditSeq = ItemInventory.EditSequence.GetValue.ToString
                            TimeCreated = ItemInventory.TimeCreated.GetValue.ToString
                            TimeModified = ItemInventory.TimeModified.GetValue.ToString
                        Case ENORItemRet.orirItemInventoryAssemblyRet
                            ItemInvAssembly = ItemRet.ItemInventoryAssemblyRet
                            ItemDescription = ItemInvAssembly.FullName.GetValue

                            DataType = "Inventory Assembly"
                            SortOrder = 2
                            If Not ItemInvAssembly.Sublevel Is Nothing Then
                                SubLevel = ItemInvAssembly.Sublevel.GetValue
                                ItemName = ItemInvAssembly.Name.GetValue
                            Else
                                SubLevel = 0
                                ItemName = ItemDescription
                            End If

                            ListID = ItemInvAssembly.ListID.GetValue
                            EditSeq = ItemInvAssembly.EditSequence.GetValue.ToString
                            TimeCreated = ItemInvAssembly.TimeCreated.GetValue.ToString
                            TimeModified = ItemInvAssembly.TimeModified.GetValue.ToString
                        Case ENORItemRet.orirItemNonInventoryRet
                            ItemNonInv = ItemRet.ItemNonInventoryRet
                            ItemDescription = ItemNonInv.FullName.GetValue

                            DataType = "Non-Inventory Part"
                            SortOrder = 3
                            If Not ItemNonInv.Sublevel Is Nothing Then
                                SubLevel = ItemNonInv.Sublevel.GetValue
                                ItemName = ItemNonInv.Name.GetValue
                            Else
                                SubLevel = 0
                                ItemName = ItemDescription
                            End If

                            ListID = ItemNonInv.ListID.GetValue
                            EditSeq = ItemNonInv.EditSequence.GetValue.ToString
                            TimeCreated = ItemNonInv.TimeCreated.GetValue.ToString
                            TimeModified = ItemNonInv.TimeModified.GetValue.ToString
                        Case ENORItemRet.orirItemFixedAssetRet
                            ItemFixedAsset = ItemRet.ItemFixedAssetRet
                            ' Fixed assets are read by Name rather than FullName and are always
                            ' placed at level 0.
                            ItemDescription = ItemFixedAsset.Name.GetValue

                            DataType = "Fixed Asset"
                            SortOrder = 4
                            SubLevel = 0
                            ItemName = ItemDescription

                            ListID = ItemFixedAsset.ListID.GetValue
                            EditSeq = ItemFixedAsset.EditSequence.GetValue.ToString
                            TimeCreated = ItemFixedAsset.TimeCreated.GetValue.ToString
                            TimeModified = ItemFixedAsset.TimeModified.GetValue.ToString
                        Case ENORItemRet.orirItemOtherChargeRet
                            ItemOtherCharge = ItemRet.ItemOtherChargeRet
                            ItemDescription = ItemOtherCharge.FullName.GetValue

                            DataType = "Other Charge"
                            SortOrder = 5
                            If Not ItemOtherCharge.Sublevel Is Nothing Then
                                SubLevel = ItemOtherCharge.Sublevel.GetValue
                                ItemName = ItemOtherCharge.Name.GetValue
                            Else
                                SubLevel = 0
                                ItemName = ItemDescription
                            End If

                            ListID = ItemOtherCharge.ListID.GetValue
                            EditSeq = ItemOtherCharge.EditSequence.GetValue.ToString
                            TimeCreated = ItemOtherCharge.TimeCreated.GetValue.ToString
                            TimeModified = ItemOtherCharge.TimeModified.GetValue.ToString
                        Case ENORItemRet.orirItemSubtotalRet
                            ItemSubtotal = ItemRet.ItemSubtotalRet
                            ' Subtotal, group, payment and sales tax items are read by Name only
                            ' and reuse it as their description.
                            ItemName = ItemSubtotal.Name.GetValue

                            DataType = "SubTotal"
                            SortOrder = 6
                            SubLevel = 0
                            ItemDescription = ItemName

                            ListID = ItemSubtotal.ListID.GetValue
                            EditSeq = ItemSubtotal.EditSequence.GetValue.ToString
                            TimeCreated = ItemSubtotal.TimeCreated.GetValue.ToString
                            TimeModified = ItemSubtotal.TimeModified.GetValue.ToString
                        Case ENORItemRet.orirItemGroupRet
                            ItemGroup = ItemRet.ItemGroupRet
                            ItemName = ItemGroup.Name.GetValue

                            DataType = "Group"
                            SortOrder = 7
                            ItemDescription = ItemName

                            ListID = ItemGroup.ListID.GetValue
                            EditSeq = ItemGroup.EditSequence.GetValue.ToString
                            TimeCreated = ItemGroup.TimeCreated.GetValue.ToString
                            TimeModified = ItemGroup.TimeModified.GetValue.ToString
                        Case ENORItemRet.orirItemDiscountRet
                            ItemDiscount = ItemRet.ItemDiscountRet
                            ItemDescription = ItemDiscount.FullName.GetValue

                            DataType = "Discount"
                            SortOrder = 8
                            If Not ItemDiscount.Sublevel Is Nothing Then
                                SubLevel = ItemDiscount.Sublevel.GetValue
                                ItemName = ItemDiscount.Name.GetValue
                            Else
                                SubLevel = 0
                                ItemName = ItemDescription
                            End If

                            ListID = ItemDiscount.ListID.GetValue
                            EditSeq = ItemDiscount.EditSequence.GetValue.ToString
                            TimeCreated = ItemDiscount.TimeCreated.GetValue.ToString
                            TimeModified = ItemDiscount.TimeModified.GetValue.ToString
                        Case ENORItemRet.orirItemPaymentRet
                            ItemPayment = ItemRet.ItemPaymentRet
                            ItemName = ItemPayment.Name.GetValue

                            DataType = "Payment"
                            SortOrder = 9
                            ItemDescription = ItemName

                            ListID = ItemPayment.ListID.GetValue
                            EditSeq = ItemPayment.EditSequence.GetValue.ToString
                            TimeCreated = ItemPayment.TimeCreated.GetValue.ToString
                            TimeModified = ItemPayment.TimeModified.GetValue.ToString
                        Case ENORItemRet.orirItemSalesTaxRet
                            ItemSalesTax = ItemRet.ItemSalesTaxRet
                            ItemName = ItemSalesTax.Name.GetValue

                            DataType = "Sales Tax Item"
                            SortOrder = 10
                            ItemDescription = ItemName

                            ListID = ItemSalesTax.ListID.GetValue
                            EditSeq = ItemSalesTax.EditSequence.GetValue.ToString
                            TimeCreated = ItemSalesTax.TimeCreated.GetValue.ToString
                            TimeModified = ItemSalesTax.TimeModified.GetValue.ToString
                        Case ENORItemRet.orirItemSalesTaxGroupRet
                            ItemSalesTaxGroup = ItemRet.ItemSalesTaxGroupRet
                            ItemName = ItemSalesTaxGroup.Name.GetValue

                            DataType = "Sales Tax Group"
                            SortOrder = 11
                            ItemDescription = ItemName

                            ListID = ItemSalesTaxGroup.ListID.GetValue
                            EditSeq = ItemSalesTaxGroup.EditSequence.GetValue.ToString
                            TimeCreated = ItemSalesTaxGroup.TimeCreated.GetValue.ToString
                            TimeModified = ItemSalesTaxGroup.TimeModified.GetValue.ToString
                    End Select
                    ' Top-level rows show the full description unpadded; indented rows show only
                    ' the short name, so the hierarchy is carried by the leading spaces.
                    If SubLevel = 0 Then
                        template = "{0,-40} {1,-24}"
                        DisplayName = ItemDescription
                    Else
                        ' Indentation is two columns per level within a 40-column field. For
                        ' SubLevel 2, x is 4 and y is 36, the template becomes "{0,-4}{1,-36}",
                        ' and the result is four spaces followed by the name padded to 36
                        ' characters, 40 in total.
                        x = SubLevel * 2
                        y = 40 - x
                        template = "{0,-" + x.ToString + "}{1,-" + y.ToString + "}"
                        DisplayName = String.Format(template, " ", ItemName)
                    End If
                    ' Arguments go in the table's positional order: display text, full name, type,
                    ' sublevel as a string, sort order, ListID, Custom1, both timestamps, an empty
                    ' string, then the edit sequence.
                    VendorTable.AddComboDisplayRow(DisplayName, ItemDescription, DataType, CStr(SubLevel), SortOrder, ListID, Custom1, TimeCreated, TimeModified, "", EditSeq)
                Next
            End If

            log.Debug("Exit:" + System.Reflection.MethodBase.GetCurrentMethod().Name)

            Return VendorTable
        Catch ex As Exception
            ' Any failure, including a Nothing field read inside a branch, is logged with this
            ' message and passed on, so one bad item ends the whole call.
            log.Error("Error parsing return items.", ex)
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Walks the items the same way as ParseItemResponse but fills a typed ItemsRow per item with
    ''' display name, full name, type, sublevel, sort order and a sales price, and keeps no
    ''' QuickBooks identifiers.
    ''' </summary>
    Private Function ReturnItemTable(ByVal i_response As IResponse) As CommonTables.ItemsDataTable
        log.Debug("Enter:" + System.Reflection.MethodBase.GetCurrentMethod().Name)
        Try
            Dim ItemList As IORItemRetList
            ItemList = i_response.Detail()
            Dim ItemLoop As Object
            Dim ItemRet As IORItemRet

            Dim ItemService As IItemServiceRet
            Dim ItemInventory As IItemInventoryRet
            Dim ItemNonInv As IItemNonInventoryRet
            Dim ItemInvAssembly As IItemInventoryAssemblyRet
            Dim ItemSalesTaxGroup As IItemSalesTaxGroupRet
            Dim ItemSalesTax As IItemSalesTaxRet
            Dim ItemPayment As IItemPaymentRet
            Dim ItemDiscount As IItemDiscountRet
            Dim ItemGroup As IItemGroupRet
            Dim ItemSubtotal As IItemSubtotalRet
            Dim ItemOtherCharge As IItemOtherChargeRet
            Dim ItemFixedAsset As IItemFixedAssetRet
            Dim ItemDescription As String
            Dim ItemName As String
            Dim DisplayName As String
            Dim DataType As String
            Dim SubLevel As Integer
            Dim template As String
            Dim x As Integer
            Dim y As Integer
            Dim SortOrder As Integer

            Dim ItemTable As CommonTables.ItemsDataTable
            ItemTable = New CommonTables.ItemsDataTable

            Dim NewItem As CommonTables.ItemsRow
            Dim SalesPrice As Decimal

            If Not ItemList Is Nothing Then
                For ItemLoop = 0 To ItemList.Count - 1
                    ItemRet = ItemList.GetAt(ItemLoop)
                    ItemDescription = ""
                    ItemName = ""
                    ' SalesPrice is reset for each item, so every type except services and
                    ' non-inventory parts is stored with price 0.
                    SalesPrice = 0
                    Select Case ItemRet.ortype
                        Case ENORItemRet.orirItemServiceRet
                            ItemService = ItemRet.ItemServiceRet
                            ItemDescription = ItemService.FullName.GetValue

                            DataType = "Service"
                            ' For services the price comes from the sales-or-purchase branch, and
                            ' only when its price choice is set; the value is turned into text and
                            ' parsed back into a Decimal.
                            If Not ItemService.ORSalesPurchase.SalesOrPurchase Is Nothing Then
                                If Not ItemService.ORSalesPurchase.SalesOrPurchase.ORPrice Is Nothing Then
                                    SalesPrice = Decimal.Parse(ItemService.ORSalesPurchase.SalesOrPurchase.ORPrice.Price.GetValue.ToString)
                                End If
                            End If
                            SortOrder = 0
                            If Not ItemService.Sublevel Is Nothing Then
                                SubLevel = ItemService.Sublevel.GetValue
                                ItemName = ItemService.Name.GetValue
                            Else
                                SubLevel = 0
                                ItemName = ItemDescription
                            End If
                        Case ENORItemRet.orirItemInventoryRet
                            ItemInventory = ItemRet.ItemInventoryRet
                            ItemDescription = ItemInventory.FullName.GetValue

                            DataType = "Inventory Part"
                            SortOrder = 1
                            If Not ItemInventory.Sublevel Is Nothing Then
                                SubLevel = ItemInventory.Sublevel.GetValue
                                ItemName = ItemInventory.Name.GetValue
                            Else
                                SubLevel = 0
                                ItemName = ItemDescription
                            End If
                        Case ENORItemRet.orirItemInventoryAssemblyRet
                            ItemInvAssembly = ItemRet.ItemInventoryAssemblyRet
                            ItemDescription = ItemInvAssembly.FullName.GetValue

                            DataType = "Inventory Assembly"
                            SortOrder = 2
                            If Not ItemInvAssembly.Sublevel Is Nothing Then
                                SubLevel = ItemInvAssembly.Sublevel.GetValue
                                ItemName = ItemInvAssembly.Name.GetValue
                            Else
                                SubLevel = 0
                                ItemName = ItemDescription
                            End If
                        Case ENORItemRet.orirItemNonInventoryRet
                            ItemNonInv = ItemRet.ItemNonInventoryRet
                            ItemDescription = ItemNonInv.FullName.GetValue
                            DataType = "Non-Inventory Part"
                            ' Non-inventory parts take their price from the sales-and-purchase
                            ' branch instead, using SalesPrice; a part without that branch keeps
                            ' price 0.
                            If Not ItemNonInv.ORSalesPurchase Is Nothing Then
                                If Not ItemNonInv.ORSalesPurchase.SalesAndPurchase Is Nothing Then
                                    SalesPrice = Decimal.Parse(ItemNonInv.ORSalesPurchase.SalesAndPurchase.SalesPrice.GetValue.ToString)
                                End If
                            End If
                            SortOrder = 3
                            If Not ItemNonInv.Sublevel Is Nothing Then
                                SubLevel = ItemNonInv.Sublevel.GetValue
                                ItemName = ItemNonInv.Name.GetValue
                            Else
                                SubLevel = 0
                                ItemName = ItemDescription
                            End If
                        Case ENORItemRet.orirItemFixedAssetRet
                            ItemFixedAsset = ItemRet.ItemFixedAssetRet
                            ItemDescription = ItemFixedAsset.Name.GetValue

                            DataType = "Fixed Asset"
                            SortOrder = 4
                            SubLevel = 0
                            ItemName = ItemDescription
                        Case ENORItemRet.orirItemOtherChargeRet
                            ItemOtherCharge = ItemRet.ItemOtherChargeRet
                            ItemDescription = ItemOtherCharge.FullName.GetValue

                            DataType = "Other Charge"
                            SortOrder = 5
                            If Not ItemOtherCharge.Sublevel Is Nothing Then
                                SubLevel = ItemOtherCharge.Sublevel.GetValue
                                ItemName = ItemOtherCharge.Name.GetValue
                            Else
                                SubLevel = 0
                                ItemName = ItemDescription
                            End If
                        Case ENORItemRet.orirItemSubtotalRet
                            ItemSubtotal = ItemRet.ItemSubtotalRet
                            ItemName = ItemSubtotal.Name.GetValue

                            DataType = "SubTotal"
                            SortOrder = 6
                            SubLevel = 0
                            ItemDescription = ItemName
                        Case ENORItemRet.orirItemGroupRet
                            ItemGroup = ItemRet.ItemGroupRet
                            ItemName = ItemGroup.Name.GetValue

                            DataType = "Group"
                            SortOrder = 7
                            ItemDescription = ItemName
                        Case ENORItemRet.orirItemDiscountRet
                            ItemDiscount = ItemRet.ItemDiscountRet
                            ItemDescription = ItemDiscount.FullName.GetValue

                            DataType = "Discount"
                            SortOrder = 8
                            If Not ItemDiscount.Sublevel Is Nothing Then
                                SubLevel = ItemDiscount.Sublevel.GetValue
                                ItemName = ItemDiscount.Name.GetValue
                            Else
                                SubLevel = 0
                                ItemName = ItemDescription
                            End If
                        Case ENORItemRet.orirItemPaymentRet
                            ItemPayment = ItemRet.ItemPaymentRet
                            ItemName = ItemPayment.Name.GetValue

                            DataType = "Payment"
                            SortOrder = 9
                            ItemDescription = ItemName
                        Case ENORItemRet.orirItemSalesTaxRet
                            ItemSalesTax = ItemRet.ItemSalesTaxRet
                            ItemName = ItemSalesTax.Name.GetValue

                            DataType = "Sales Tax Item"
                            SortOrder = 10
                            ItemDescription = ItemName
                        Case ENORItemRet.orirItemSalesTaxGroupRet
                            ItemSalesTaxGroup = ItemRet.ItemSalesTaxGroupRet
                            ItemName = ItemSalesTaxGroup.Name.GetValue

                            DataType = "Sales Tax Group"
                            SortOrder = 11
                            ItemDescription = ItemName
                    End Select
                    ' Same indentation rule as in ParseItemResponse, so the DisplayName values of
                    ' both tables line up the same way.
                    If SubLevel = 0 Then
                        template = "{0,-40} {1,-24}"
                        DisplayName = ItemDescription
                    Else
                        x = SubLevel * 2
                        y = 40 - x
                        template = "{0,-" + x.ToString + "}{1,-" + y.ToString + "}"
                        DisplayName = String.Format(template, " ", ItemName)
                    End If
                    ' The row is created from the table so it carries the table's schema, then
                    ' filled and added; SubLevel is stored as text.
                    NewItem = ItemTable.NewItemsRow
                    NewItem.DisplayName = DisplayName
                    NewItem.FullName = ItemDescription
                    NewItem.DataType = DataType
                    NewItem.SubLevel = SubLevel.ToString
                    NewItem.SortOrder = SortOrder
                    NewItem.Price = SalesPrice
                    ItemTable.AddItemsRow(NewItem)
                Next
            End If

            log.Debug("Exit:" + System.Reflection.MethodBase.GetCurrentMethod().Name)

            Return ItemTable
        Catch ex As Exception
            log.Error("Error parsing return items.", ex)
            Throw ex
        End Try
    End Function

#Region "QuickBooks Helper Functions"

    ''' <summary>
    ''' Creates custom extension in quickbooks
    ''' </summary>
    ''' <param name="objectType">Record Type String</param>
    ''' <param name="name">Name of Data Field</param>
    Public Overrides Sub CreateExtension(objectType As String, name As String, isPrivate As Boolean, dataType As String)
        ' Defining an extension needs a live session; without one the call fails before any
        ' request is built.
        If QBSessionMgr Is Nothing Then
            Throw New Exception("Connection to QB required for QB extension creation")
        End If

        Dim requestMsgSet As IMsgSetRequest = GetLatestMsgSetRequest()
        ' With roeContinue an error in a request does not stop the message set, and the outcome is
        ' read from the response status rather than from an exception.
        requestMsgSet.Attributes.OnError = ENRqOnError.roeContinue
        Dim responeMsgSet As IMsgSetResponse
        Dim ReturnRes As IResponse

        Dim DataExtensionDefAdd As IDataExtDefAdd
        DataExtensionDefAdd = requestMsgSet.AppendDataExtDefAddRq
        ' For the online edition, or when a private extension is asked for, the caller's data type
        ' is used and this application's DataExtensionGUI becomes the owner ID.
        If IsQBOE() Or isPrivate Then
            DataExtensionDefAdd.DataExtType.SetAsString(dataType)
            DataExtensionDefAdd.OwnerID.SetValue(DataExtensionGUI)
        Else
            ' Otherwise the extension is public with owner ID "0", and its type is fixed at
            ' STR255TYPE whatever dataType was passed.
            DataExtensionDefAdd.OwnerID.SetValue("0")

            DataExtensionDefAdd.DataExtType.SetAsString("STR255TYPE")
        End If
        ' The extension is attached only to the single object type named by objectType.
        DataExtensionDefAdd.AssignToObjectList.AddAsString(objectType)
        DataExtensionDefAdd.DataExtName.SetValue(name)

        log.Debug(requestMsgSet.ToXMLString)
        responeMsgSet = QBSessionMgr.DoRequests(requestMsgSet)

        ' With no response list the method returns without any sign of success or failure.
        If responeMsgSet.ResponseList Is Nothing Then Exit Sub
        log.Debug(responeMsgSet.ToXMLString)

        ' Only the first response is examined, which matches the single add request appended
        ' above.
        ReturnRes = responeMsgSet.ResponseList.GetAt(0)
        Dim DataRetList As IDataExtDefRet
        DataRetList = ReturnRes.Detail

        ' When the add reports status 3100, the same definition is sent again as a modify request
        ' with the same owner, object type and name; any other status ends the method with no
        ' further request.
        If ReturnRes.StatusCode = 3100 Then
            Dim requestMsgSet2 As IMsgSetRequest = GetLatestMsgSetRequest()
            requestMsgSet2.Attributes.OnError = ENRqOnError.roeContinue
            Dim responeMsgSet2 As IMsgSetResponse
            Dim ReturnRes2 As IResponse

            Dim DataExtMod As IDataExtDefMod
            ' The modify request sets no data type, so the type chosen when the definition was
            ' first added is left as it was.
            DataExtMod = requestMsgSet2.AppendDataExtDefModRq
            If IsQBOE() Or isPrivate Then
                DataExtMod.OwnerID.SetValue(DataExtensionGUI)
            Else
                DataExtMod.OwnerID.SetValue("0")
            End If
            DataExtMod.AssignToObjectList.AddAsString(objectType)
            DataExtMod.DataExtName.SetValue(name)

            log.Debug(requestMsgSet2.ToXMLString)
            responeMsgSet2 = QBSessionMgr.DoRequests(requestMsgSet2)

            If responeMsgSet2.ResponseList Is Nothing Then Exit Sub
            log.Debug(responeMsgSet2.ToXMLString)

            ReturnRes2 = responeMsgSet.ResponseList.GetAt(0)
            Dim DataRetList2 As IDataExtDefRet
            DataRetList2 = ReturnRes2.Detail
        End If
    End Sub

    ''' <summary>
    ''' Reads all vendors in name order, block by block, into a VendorsDataTable, adding a string
    ''' column for each data extension name seen and filling it per vendor.
    ''' </summary>
    Public Overrides Function GetVendors() As CommonTables.VendorsDataTable

        log.Debug("Enter:" + System.Reflection.MethodBase.GetCurrentMethod().Name)
        Try
            Dim VendorTable As CommonTables.VendorsDataTable
            VendorTable = New CommonTables.VendorsDataTable
            Dim x As Integer
            ' RetriveBlock keeps the loop going while the last block came back full.
            Dim RetriveBlock As Boolean = True
            ' LastVendorName is where the next name range starts; "!" is the starting name of the
            ' first block.
            Dim LastVendorName As String = "!"
            ' MaxRetrive is the block size: 99999 normally and 1000 for the online edition.
            Dim MaxRetrive As Integer = 99999
            If IsQBOE() Then
                MaxRetrive = 1000
            End If

            Do While RetriveBlock
                ' The session is checked at the start of every block, so a session that is gone
                ' between blocks throws instead of returning a partial list.
                If QBSessionMgr Is Nothing Then
                    Throw New Exception("Connection to QB required for QB vendor retrieval")
                End If

                Dim requestMsgSet As IMsgSetRequest = GetLatestMsgSetRequest()
                requestMsgSet.Attributes.OnError = ENRqOnError.roeContinue
                Dim responeMsgSet As IMsgSetResponse
                Dim ReturnRes As IResponse

                Dim VendorQuery As IVendorQuery
                VendorQuery = requestMsgSet.AppendVendorQueryRq

                ' The include list limits which vendor elements are returned; the optional fields
                ' read below are copied only when present.
                VendorQuery.IncludeRetElementList.Add("ListID")
                VendorQuery.IncludeRetElementList.Add("Name")
                VendorQuery.IncludeRetElementList.Add("AccountNumber")
                VendorQuery.IncludeRetElementList.Add("PrefillAccountRetList")
                VendorQuery.IncludeRetElementList.Add("EditSequence")
                VendorQuery.IncludeRetElementList.Add("PrefillAccountRef")
                ' Private extension values are requested only when GetPrivateData is set; public
                ' ones, owner "0", are always requested below.
                If GetPrivateData Then VendorQuery.OwnerIDList.Add(DataExtensionGUI)


                ' With debug logging on, blocks shrink to 10 vendors, which drives the paging path
                ' even with small vendor lists.
                If log.IsDebugEnabled Then MaxRetrive = 10
                ' Each block starts at the last name already read.
                VendorQuery.ORVendorListQuery.VendorListFilter.ORNameFilter.NameRangeFilter.FromName.SetValue(LastVendorName)

                VendorQuery.ORVendorListQuery.VendorListFilter.MaxReturned.SetValue(MaxRetrive)
                VendorQuery.OwnerIDList.Add("0")


                log.Debug(requestMsgSet.ToXMLString)
                responeMsgSet = QBSessionMgr.DoRequests(requestMsgSet)

                ' If the response carries no list, the function returns Nothing rather than a
                ' table, even after earlier blocks have been read.
                If responeMsgSet.ResponseList Is Nothing Then Exit Function
                log.Debug(responeMsgSet.ToXMLString)

                ReturnRes = responeMsgSet.ResponseList.GetAt(0)
                Dim VendorRetList As IVendorRetList
                VendorRetList = ReturnRes.Detail

                If Not VendorRetList Is Nothing Then
                    Dim NewVendor As CommonTables.VendorsRow
                    Dim VendorRet As IVendorRet
                    Dim ParentName As String

                    Dim Name As String
                    Dim AccountNumber As String

                    For x = 0 To VendorRetList.Count - 1
                        ' Each vendor is handled in its own Try, so a vendor that fails is logged
                        ' and left out while the rest of the block continues.
                        Try
                            VendorRet = VendorRetList.GetAt(x)
                            Name = VendorRet.Name.GetValue
                            ' The name range is inclusive, so a later block repeats the last
                            ' name of the block before.
                            If x = 0 AndAlso VendorTable.Count > 0 AndAlso Name = LastVendorName Then Continue For
                            ' A missing account number is stored as an empty string rather than
                            ' left unset.
                            If VendorRet.AccountNumber Is Nothing Then
                                AccountNumber = ""
                            Else
                                AccountNumber = VendorRet.AccountNumber.GetValue
                            End If
                            If Not VendorRet.PrefillAccountRefList Is Nothing Then
                                ' Only the first prefill account is kept, by its full name.
                                ParentName = VendorRet.PrefillAccountRefList.GetAt(0).FullName.GetValue
                            Else
                                ParentName = ""
                            End If

                            ' LastVendorName advances before the row is built, so the next block
                            ' starts from this vendor even if adding its row fails below.
                            LastVendorName = Name
                            NewVendor = VendorTable.NewVendorsRow
                            NewVendor.FullName = Name
                            NewVendor.Name = Name
                            ' Vendors are treated as flat: the display name is built at level 0
                            ' and SubLevel is stored as "0".
                            NewVendor.DisplayName = AcctingBaseClass.AcctSoftBaseClass.CreateDisplayName(Name, 0, "Vendor")
                            NewVendor.AccountNumber = AccountNumber
                            NewVendor.SubLevel = CStr(0)
                            NewVendor.PrefillAccount = ParentName
                            If Not VendorRet.EditSequence Is Nothing Then
                                NewVendor.EditSequence = VendorRet.EditSequence.GetValue
                            End If
                            NewVendor.ListID = VendorRet.ListID.GetValue
                            If Not VendorRet.Email Is Nothing Then
                                NewVendor.Email = VendorRet.Email.GetValue
                            End If
                            If Not VendorRet.Contact Is Nothing Then
                                NewVendor.Contact = VendorRet.Contact.GetValue
                            End If
                            If Not VendorRet.VendorAddress Is Nothing Then
                                If Not VendorRet.VendorAddress.Addr1 Is Nothing Then
                                    NewVendor.BillAddr1 = VendorRet.VendorAddress.Addr1.GetValue
                                End If
                                If Not VendorRet.VendorAddress.Addr2 Is Nothing Then
                                    NewVendor.BillAddr2 = VendorRet.VendorAddress.Addr2.GetValue
                                End If
                                If Not VendorRet.VendorAddress.Addr3 Is Nothing Then
                                    NewVendor.BillAddr3 = VendorRet.VendorAddress.Addr3.GetValue
                                End If
                                If Not VendorRet.VendorAddress.City Is Nothing Then
                                    NewVendor.BillCity = VendorRet.VendorAddress.City.GetValue
                                End If
                                If Not VendorRet.VendorAddress.PostalCode Is Nothing Then
                                    NewVendor.BillPostalCode = VendorRet.VendorAddress.PostalCode.GetValue
                                End If
                                If Not VendorRet.VendorAddress.State Is Nothing Then
                                    NewVendor.BillState = VendorRet.VendorAddress.State.GetValue
                                End If
                                If Not VendorRet.VendorAddress.Country Is Nothing Then
                                    NewVendor.Country = VendorRet.VendorAddress.Country.GetValue
                                End If
                            End If
                            ' DataExtensions is set to an empty string whenever the vendor has any
                            ' extension list, even if no value in it is filled.
                            If Not VendorRet.DataExtRetList Is Nothing Then
                                NewVendor.DataExtensions = ""
                                Dim DataExt As IDataExtRet
                                Dim y As Integer
                                For y = 0 To VendorRet.DataExtRetList.Count - 1
                                    DataExt = VendorRet.DataExtRetList.GetAt(y)
                                    If Not DataExt.DataExtValue Is Nothing Then
                                        ' A column is added on the first sight of an extension
                                        ' name, so the schema grows while vendors are read and
                                        ' rows added earlier hold DBNull in the new column.
                                        If Not VendorTable.Columns.Contains(DataExt.DataExtName.GetValue) Then
                                            VendorTable.Columns.Add(DataExt.DataExtName.GetValue, GetType(System.String))
                                        End If
                                        ' The value is stored under its extension name as a
                                        ' string; extensions without a value are skipped and leave
                                        ' that column empty for this vendor.
                                        NewVendor(DataExt.DataExtName.GetValue) = DataExt.DataExtValue.GetValue
                                    End If
                                Next
                            End If
                            VendorTable.AddVendorsRow(NewVendor)
                        Catch Ex As Exception
                            log.Error("QB Provider Get Other Names", Ex)
                        End Try
                    Next
                    ' Another block is fetched only when this one returned exactly MaxRetrive
                    ' vendors. With a size of 1000, a block of 1000 continues from its last name
                    ' while a block of 999 ends the loop; the count includes the repeated first
                    ' vendor that was skipped.
                    If Not VendorRetList Is Nothing And VendorRetList.Count = MaxRetrive Then
                        RetriveBlock = True
                    Else
                        RetriveBlock = False
                    End If
                Else
                    ' A response with no vendor list ends paging, and what has been gathered so
                    ' far is returned.
                    RetriveBlock = False
                End If
            Loop
            log.Debug("Exit:" + System.Reflection.MethodBase.GetCurrentMethod().Name)
            Return VendorTable
        Catch ex As Exception
            ' Errors outside the per-vendor Try, such as a missing session or a failed request,
            ' are logged and passed on to the caller.
            log.Error("Error returning vendor list.", ex)
            Throw ex
        End Try
    End Function
#End Region

End Class
