Imports ImExStore.ServiceImEx

Public Class WebServiceTests

    ''' <summary>
    ''' Every table the first import must fill; each one is checked to hold at least one row
    ''' afterwards.
    ''' </summary>
    Private Shared ReadOnly ImportedTables As String() = {"M_Region", "M_SubRegion", "M_Branch", "M_BranchDetail", "M_BranchGroup", "M_BranchGrouping",
        "I_ItemCategoryType", "I_ItemCategory", "I_UnitOfMeasure", "I_Item", "I_ItemUnit", "I_ItemZone", "I_BOM", "I_ItemGroup", "I_ItemGrouping",
        "M_GroupMember", "M_AksesGroup", "M_AksesGroupDetail", "M_AksesGroupMember", "M_User", "M_UserBranch", "M_UserAccessGroup",
        "M_Zone", "M_BranchZone", "T_Promo", "T_PromoBranch", "T_PromoCouponGroup", "T_PromoLimit", "T_PromoMemberLimit", "T_PromoGroupMemberLimit",
        "T_PromoDiscount", "T_PromoDiscountAmount", "T_PromoBundling", "T_PromoBundlingDetail", "T_PromoItemBuy", "T_PromoItemGet",
        "T_PromoItemGroupBuy", "T_PromoItemGroupGet", "T_PromoMultiLevelPrice", "T_PromoMultiLevelPriceDet", "T_PromoPurchase", "T_PromoPurchaseSpecPrice",
        "M_Supplier", "M_PriceList", "T_PO", "T_PODetail", "T_PermintaanBarang", "T_PermintaanBarangDetail", "T_Transfer", "T_TransferDetail",
        "M_Customer", "M_CustomerBranch", "T_SO", "T_SODetail", "M_CouponGroup", "M_Coupon", "T_PriceChange", "T_PriceChangeDetail"}

    ''' <summary>
    ''' Each test instance takes its form from Started(), and every import and export call below
    ''' passes that form's PBLoading.
    ''' </summary>
    Private ReadOnly form As frmImEx = Started()

    <Fact>
    Public Sub Import_BringsEveryKindNewThenChanged_ConfirmsDocuments_AndAllAsksFromTheStart()
        ' Two UpdateDate stamps, the second later than the first, so the second round can show
        ' whether rows were replaced or added.
        Dim first As New Date(2026, 1, 1), changed As New Date(2026, 2, 1)
        SaveEveryGet(Primary, "B001", first)
        modImEx.imex_Import("B001", form.PBLoading, False)
        For Each table As String In ImportedTables
            Assert.True(CInt(Scalar("SELECT COUNT(*) FROM " & table)) > 0, table & " is empty")
        Next
        ' After the import, the .confirmed store of each document list in Primary must name B001.
        For Each list As String In {"POList", "PBList", "TransferList", "ReceiveList", "SOList"}
            Assert.Contains("B001", Stored(Primary, list & ".confirmed"))
        Next

        SaveEveryGet(Primary, "B001", changed)
        Save(Primary, Fill(New PriceChangeList, "B001", first))
        modImEx.imex_Import("B001", form.PBLoading, False)
        ' Each of these tables must still hold exactly one row, now carrying the later stamp, so
        ' the second import updated rows in place instead of adding new ones.
        For Each table As String In {"M_Region", "M_Branch", "I_Item", "M_Supplier", "M_Customer", "T_Promo", "M_Coupon"}
            Assert.Equal(1, CInt(Scalar("SELECT COUNT(*) FROM " & table)))
            Assert.Equal(changed, CDate(Scalar("SELECT MAX(UpdateDate) FROM " & table)))
        Next

        ' R-OLD carries the earlier stamp. The test expects the import with False to leave it out
        ' and the import with True to bring it in, as the test name's "from the start" describes.
        Save(Primary, New RegionList With {.region = {Fill(New M_Region, "R-OLD", first)}})
        modImEx.imex_Import("B001", form.PBLoading, False)
        Assert.Equal(0, CInt(Scalar("SELECT COUNT(*) FROM M_Region WHERE RegionID = 'R-OLD'")))
        modImEx.imex_Import("B001", form.PBLoading, True)
        Assert.Equal(1, CInt(Scalar("SELECT COUNT(*) FROM M_Region WHERE RegionID = 'R-OLD'")))
    End Sub

    ''' <summary>
    ''' Columns that name a branch: InsertPosted sets them to B001, and KeyColumn never picks them
    ''' as the key.
    ''' </summary>
    Private Shared ReadOnly BranchColumns As String() = {"BranchID", "FromBranchId", "BranchIdKirim", "BranchIdTerima"}

    ''' <summary>
    ''' The entities of a record: itself, or a data class's header and the first of each array.
    ''' </summary>
    Private Shared Function Entities(ByVal record As Object) As List(Of Object)
        ' An EntityObject stands alone; any other record is a data class whose properties are
        ' opened up below.
        If TypeOf record Is EntityObject Then Return New List(Of Object) From {record}
        ' Takes each property's value and replaces an array with its element 0, so every array in
        ' the record must hold at least one element.
        Return record.GetType().GetProperties().Select(Function(p) p.GetValue(record)).Select(Function(v) If(TypeOf v Is Array, CType(v, Array).GetValue(0), v)).ToList()
    End Function

    Private Shared Function KeyColumn(ByVal entity As Object) As String
        ' The key is the first public String property declared on the entity's own type that is
        ' not a branch column.
        Return entity.GetType().GetProperties(BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.DeclaredOnly).First(Function(p) p.PropertyType Is GetType(String) AndAlso Not BranchColumns.Contains(p.Name, StringComparer.OrdinalIgnoreCase)).Name
    End Function

    ''' <summary>
    ''' A record of the branch, posted and not yet exported, written to its tables as the import
    ''' writes records.
    ''' </summary>
    Private Shared Function InsertPosted(ByVal recordType As Type, ByVal key As String, ByVal number As Integer) As List(Of Object)
        ' The key and number go into every entity of the record, so E1 records get 1 and E2
        ' records get 2.
        Dim all As List(Of Object) = Entities(Fill(Activator.CreateInstance(recordType), key, New Date(2026, 1, 1), number))
        For Each entity As Object In all
            ' Setting every branch column to B001 makes these rows belong to the branch that the
            ' export runs for.
            For Each p As PropertyInfo In entity.GetType().GetProperties().Where(Function(x) BranchColumns.Contains(x.Name, StringComparer.OrdinalIgnoreCase))
                p.SetValue(entity, "B001")
            Next
            ' S_POS2 types are written to the S_POS table, so both types share one table.
            Dim table As String = entity.GetType().Name.Replace("S_POS2", "S_POS")
            ' Writes the row with the same imex_InsertCheckJoin and imex_UnionValues calls the
            ' import uses, and fails with the table's name if the statement does not succeed.
            Assert.True(da_ExecSQL(modImEx.imex_InsertCheckJoin(table, entity, modImEx.imex_UnionValues("", entity), KeyColumn(entity))), table)
        Next
        Return all
    End Function

    ''' <summary>
    ''' Reads one column of the row whose key column equals key, in the entity's table; the key is
    ''' quoted straight into the SQL.
    ''' </summary>
    Private Shared Function Exported(ByVal entity As Object, ByVal key As String, Optional ByVal column As String = "ExportedFileNo") As Object
        Return Scalar("SELECT " & column & " FROM " & entity.GetType().Name.Replace("S_POS2", "S_POS") & " WHERE " & KeyColumn(entity) & " = '" & key & "'")
    End Function

    <Fact>
    Public Sub Export_SendsEachPostedKind_MarksWhatWasAccepted_LeavesWhatWasRefused()
        Dim ops As String() = {"putGR", "putPRet", "putDO", "putSRet", "putPB", "putProduction", "putTransfer", "putSO", "putOwnUse", "putReconcile", "putWaste", "putBPP", "putShift", "putPOS", "putStockMovement"}
        ' A refuse.txt is placed in Primary before the export; the asserts below expect every E2
        ' record to be neither stored nor marked, while E1 is both.
        File.WriteAllLines(Path.Combine(Primary, "refuse.txt"), {"E2", "2", "B001|2026-01-01|E2"})
        Dim sent As New Dictionary(Of String, List(Of Object))
        For Each op As String In ops
            ' The second parameter of each service operation is its list type; the element type of
            ' that list's first property is the record type.
            Dim listType As Type = GetType(ServiceImExSoap).GetMethod(op).GetParameters()(1).ParameterType
            Dim recordType As Type = listType.GetProperties()(0).PropertyType.GetElementType()
            ' Only the E1 entities are kept for checking; the E2 ones are inserted just so they
            ' can be left out.
            sent(op) = InsertPosted(recordType, "E1", 1)
            InsertPosted(recordType, "E2", 2)
        Next
        ' A transfer received by B001, matched through BranchIDTerima, has to come out in
        ' ReceiveList and get its receive-side mark.
        Dim received As T_Transfer = Fill(New T_Transfer, "R1", New Date(2026, 1, 1))
        received.BranchIDTerima = "B001"
        da_ExecSQL(modImEx.imex_InsertCheckJoin("T_Transfer", received, modImEx.imex_UnionValues("", received), "TransNo"))
        modImEx.imex_Export("B001", form.PBLoading)

        For Each op As String In ops
            Dim listName As String = GetType(ServiceImExSoap).GetMethod(op).GetParameters()(1).ParameterType.Name
            Assert.Contains(">E1<", Stored(Primary, listName & ".xml"))
            Assert.DoesNotContain(">E2<", Stored(Primary, listName & ".xml"))
            ' Only the first two entities are checked, and only those that have an ExportedFileNo
            ' column.
            For Each entity As Object In sent(op).Take(2).Where(Function(x) x.GetType().GetProperty("ExportedFileNo") IsNot Nothing)
                ' An accepted row is marked WEBSERVICE and gets an upload time, while a refused
                ' row keeps a null mark.
                Assert.True("WEBSERVICE".Equals(Exported(entity, "E1")), entity.GetType().Name)
                Assert.NotNull(Exported(entity, "E1", "UploadDateTime"))
                Assert.Null(Exported(entity, "E2"))
            Next
        Next
        Assert.Equal("WEBSERVICE", Scalar("SELECT ExportedRcvFileNo FROM T_Transfer WHERE TransNo = 'R1'"))
        Assert.Contains(">R1<", Stored(Primary, "ReceiveList.xml"))
    End Sub

    <Fact>
    Public Sub ExportSOH_SendsStockOnHand_AndNotAgainWithinThreeHours()
        ' Clearing lastExportSOH makes sure the first export is not held back by an earlier run.
        modImEx.lastExportSOH = Nothing
        da_ExecSQL("INSERT INTO R_StockOnHand (StockOnHandID, BranchID, StockDate) VALUES (101, 'B001', " & modProcess.pc_StrToSQL(Today) & ")")
        modImEx.imex_ExportSOH("B001", form.PBLoading)
        Assert.Equal("WEBSERVICE", Scalar("SELECT ExportedFileNo FROM R_StockOnHand WHERE StockOnHandID = 101"))
        Assert.Contains("<StockOnHandID>101<", Stored(Primary, "StockOnHandList.xml"))

        ' The second row is added right after the first export. The test expects it to stay
        ' unmarked, because the test name says a second SOH export within three hours sends
        ' nothing.
        da_ExecSQL("INSERT INTO R_StockOnHand (StockOnHandID, BranchID, StockDate) VALUES (102, 'B001', " & modProcess.pc_StrToSQL(Today) & ")")
        modImEx.imex_ExportSOH("B001", form.PBLoading)
        Assert.Null(Scalar("SELECT ExportedFileNo FROM R_StockOnHand WHERE StockOnHandID = 102"))
    End Sub

End Class
