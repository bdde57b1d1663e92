Imports ImExStore.ServiceImEx

Public Class WebServiceTests

    Private Shared ReadOnly ImportedTables As String() = {"M_Region", "M_SubRegion", "M_Branch", "M_BranchDetail", "M_BranchGroup", "M_BranchGrouping",
        "I_ItemCategoryType", "I_ItemCategory", "I_UnitOfMeasure", "I_Item", "I_ItemUnit", "I_ItemZone", "I_BOM", "I_ItemGroup", "I_ItemGrouping",
        "M_GroupMember", "M_AksesGroup", "M_AksesGroupDetail", "M_AksesGroupMember", "M_User", "M_UserBranch", "M_UserAccessGroup",
        "M_Zone", "M_BranchZone", "T_Promo", "T_PromoBranch", "T_PromoCouponGroup", "T_PromoLimit", "T_PromoMemberLimit", "T_PromoGroupMemberLimit",
        "T_PromoDiscount", "T_PromoDiscountAmount", "T_PromoBundling", "T_PromoBundlingDetail", "T_PromoItemBuy", "T_PromoItemGet",
        "T_PromoItemGroupBuy", "T_PromoItemGroupGet", "T_PromoMultiLevelPrice", "T_PromoMultiLevelPriceDet", "T_PromoPurchase", "T_PromoPurchaseSpecPrice",
        "M_Supplier", "M_PriceList", "T_PO", "T_PODetail", "T_PermintaanBarang", "T_PermintaanBarangDetail", "T_Transfer", "T_TransferDetail",
        "M_Customer", "M_CustomerBranch", "T_SO", "T_SODetail", "M_CouponGroup", "M_Coupon", "T_PriceChange", "T_PriceChangeDetail"}

    Private ReadOnly form As frmImEx = Started()

    <Fact>
    Public Sub Import_BringsEveryKindNewThenChanged_ConfirmsDocuments_AndAllAsksFromTheStart()
        Dim first As New Date(2026, 1, 1), changed As New Date(2026, 2, 1)
        SaveEveryGet(Primary, "B001", first)
        modImEx.imex_Import("B001", form.PBLoading, False)
        For Each table As String In ImportedTables
            Assert.True(CInt(Scalar("SELECT COUNT(*) FROM " & table)) > 0, table & " is empty")
        Next
        For Each list As String In {"POList", "PBList", "TransferList", "ReceiveList", "SOList"}
            Assert.Contains("B001", Stored(Primary, list & ".confirmed"))
        Next

        SaveEveryGet(Primary, "B001", changed)
        modImEx.imex_Import("B001", form.PBLoading, False)
        For Each table As String In {"M_Region", "M_Branch", "I_Item", "M_Supplier", "M_Customer", "T_Promo", "M_Coupon", "T_PriceChange"}
            Assert.Equal(1, CInt(Scalar("SELECT COUNT(*) FROM " & table)))
            Assert.Equal(changed, CDate(Scalar("SELECT MAX(UpdateDate) FROM " & table)))
        Next

        Save(Primary, New RegionList With {.region = {Fill(New M_Region, "R-OLD", first)}})
        modImEx.imex_Import("B001", form.PBLoading, False)
        Assert.Equal(0, CInt(Scalar("SELECT COUNT(*) FROM M_Region WHERE RegionID = 'R-OLD'")))
        modImEx.imex_Import("B001", form.PBLoading, True)
        Assert.Equal(1, CInt(Scalar("SELECT COUNT(*) FROM M_Region WHERE RegionID = 'R-OLD'")))
    End Sub

End Class
