' Gives the program a client for the ImExStore.ServiceImEx.ServiceImExSoap contract, built on the
' WCF ClientBase class, and every operation does nothing but pass its arguments to the base
' class's Channel and return its result unchanged. The operations take a token string first. They
' fall into three shapes: reads keyed by a date and sometimes a branch ID, put methods that send a
' typed list and get back an ImExStatus, and confirm methods that send an ImExStatus and get back
' an Integer. The only state is the channel and endpoint that ClientBase holds, so one instance
' carries every call made through it.
Namespace ServiceImEx
    
    ''' <summary>
    ''' The DebuggerStepThrough attribute makes the debugger step over these one-line pass-through
    ''' members, so stepping into a call goes straight past this class. Breakpoints set inside it
    ''' are not hit while that attribute is present.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class ServiceImExSoapClient
        Inherits System.ServiceModel.ClientBase(Of ImExStore.ServiceImEx.ServiceImExSoap)
        Implements ImExStore.ServiceImEx.ServiceImExSoap
        
        ''' <summary>
        ''' Uses the only endpoint in configuration whose contract matches ServiceImExSoap. WCF
        ''' throws InvalidOperationException at construction if there is no such endpoint, or if
        ''' there is more than one and none is chosen by name.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Picks one named endpoint element from configuration, which supplies both the binding and
        ''' the address. The name must match a configured endpoint, or construction fails.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String)
            MyBase.New(endpointConfigurationName)
        End Sub
        
        ''' <summary>
        ''' Keeps the binding of the named configured endpoint but sends calls to the given address
        ''' string. ClientBase turns the string into an EndpointAddress, so a string that is not a
        ''' valid absolute URI fails here rather than on the first call.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Same as the string overload, but the caller builds the EndpointAddress, which can carry
        ''' identity or headers along with the URI.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Needs no configuration file at all, since the caller gives both the binding and the
        ''' address in code. The binding must match what the service expects, or calls fail at run
        ''' time.
        ''' </summary>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' First of the reads that take only a token and a date, a shape shared by most of the
        ''' reads in this class. Date is a value type, so it can never be Nothing, and callers must
        ''' always pass a real value.
        ''' </summary>
        Public Function getRegion(ByVal token As String, ByVal [date] As Date) As ImExStore.ServiceImEx.RegionList Implements ImExStore.ServiceImEx.ServiceImExSoap.getRegion
            ' Reading Channel opens the client on first use if it is not open yet, so the first
            ' call of any operation also pays the connection cost. Faults, timeouts and
            ' communication errors come through to the caller as exceptions, and nothing here
            ' catches them. After a communication error the client may be left Faulted; it must
            ' then be aborted and replaced.
            Return MyBase.Channel.getRegion(token, [date])
        End Function
        
        Public Function getSubRegion(ByVal token As String, ByVal [date] As Date) As ImExStore.ServiceImEx.SubRegionList Implements ImExStore.ServiceImEx.ServiceImExSoap.getSubRegion
            Return MyBase.Channel.getSubRegion(token, [date])
        End Function
        
        Public Function getBranch(ByVal token As String, ByVal [date] As Date) As ImExStore.ServiceImEx.BranchList Implements ImExStore.ServiceImEx.ServiceImExSoap.getBranch
            Return MyBase.Channel.getBranch(token, [date])
        End Function
        
        Public Function getBranchDetail(ByVal token As String, ByVal [date] As Date) As ImExStore.ServiceImEx.BranchDetailList Implements ImExStore.ServiceImEx.ServiceImExSoap.getBranchDetail
            Return MyBase.Channel.getBranchDetail(token, [date])
        End Function
        
        Public Function getBranchGroup(ByVal token As String, ByVal [date] As Date) As ImExStore.ServiceImEx.BranchGroupList Implements ImExStore.ServiceImEx.ServiceImExSoap.getBranchGroup
            Return MyBase.Channel.getBranchGroup(token, [date])
        End Function
        
        Public Function getAccessGroup(ByVal token As String, ByVal [date] As Date) As ImExStore.ServiceImEx.AccessGroupList Implements ImExStore.ServiceImEx.ServiceImExSoap.getAccessGroup
            Return MyBase.Channel.getAccessGroup(token, [date])
        End Function
        
        ''' <summary>
        ''' One of the reads that add a branch ID between the token and the date, as getPriceChange,
        ''' getItemDetail, getPromo and getCanvassingLoad do too. The arguments are passed in that
        ''' same order to the channel.
        ''' </summary>
        Public Function getUser(ByVal token As String, ByVal branchID As String, ByVal [date] As Date) As ImExStore.ServiceImEx.UserList Implements ImExStore.ServiceImEx.ServiceImExSoap.getUser
            Return MyBase.Channel.getUser(token, branchID, [date])
        End Function
        
        Public Function getUOM(ByVal token As String, ByVal [date] As Date) As ImExStore.ServiceImEx.UOMList Implements ImExStore.ServiceImEx.ServiceImExSoap.getUOM
            Return MyBase.Channel.getUOM(token, [date])
        End Function
        
        Public Function getItemCategoryType(ByVal token As String, ByVal [date] As Date) As ImExStore.ServiceImEx.ItemCategoryTypeList Implements ImExStore.ServiceImEx.ServiceImExSoap.getItemCategoryType
            Return MyBase.Channel.getItemCategoryType(token, [date])
        End Function
        
        Public Function getItemCategory(ByVal token As String, ByVal [date] As Date) As ImExStore.ServiceImEx.ItemCategoryList Implements ImExStore.ServiceImEx.ServiceImExSoap.getItemCategory
            Return MyBase.Channel.getItemCategory(token, [date])
        End Function
        
        Public Function getItem(ByVal token As String, ByVal [date] As Date) As ImExStore.ServiceImEx.ItemList Implements ImExStore.ServiceImEx.ServiceImExSoap.getItem
            Return MyBase.Channel.getItem(token, [date])
        End Function
        
        Public Function getBOM(ByVal token As String, ByVal [date] As Date) As ImExStore.ServiceImEx.BOMList Implements ImExStore.ServiceImEx.ServiceImExSoap.getBOM
            Return MyBase.Channel.getBOM(token, [date])
        End Function
        
        Public Function getItemGroup(ByVal token As String, ByVal [date] As Date) As ImExStore.ServiceImEx.ItemGroupList Implements ImExStore.ServiceImEx.ServiceImExSoap.getItemGroup
            Return MyBase.Channel.getItemGroup(token, [date])
        End Function
        
        Public Function getZone(ByVal token As String, ByVal [date] As Date) As ImExStore.ServiceImEx.ZoneList Implements ImExStore.ServiceImEx.ServiceImExSoap.getZone
            Return MyBase.Channel.getZone(token, [date])
        End Function
        
        ''' <summary>
        ''' Takes a branch ID as well as the date, unlike the other master-data reads next to it.
        ''' The branch ID is a String, so Nothing can be passed; what the service does with it is up
        ''' to the service.
        ''' </summary>
        Public Function getPriceChange(ByVal token As String, ByVal branchID As String, ByVal [date] As Date) As ImExStore.ServiceImEx.PriceChangeList Implements ImExStore.ServiceImEx.ServiceImExSoap.getPriceChange
            Return MyBase.Channel.getPriceChange(token, branchID, [date])
        End Function
        
        Public Function getMemberGroup(ByVal token As String, ByVal [date] As Date) As ImExStore.ServiceImEx.MemberGroupList Implements ImExStore.ServiceImEx.ServiceImExSoap.getMemberGroup
            Return MyBase.Channel.getMemberGroup(token, [date])
        End Function
        
        ''' <summary>
        ''' The parameter is spelled branchId here, unlike branchID in the reads around it. Visual
        ''' Basic names are case-insensitive, so only callers using named arguments can see the
        ''' difference.
        ''' </summary>
        Public Function getItemDetail(ByVal token As String, ByVal branchId As String, ByVal [date] As Date) As ImExStore.ServiceImEx.ItemDetailList Implements ImExStore.ServiceImEx.ServiceImExSoap.getItemDetail
            Return MyBase.Channel.getItemDetail(token, branchId, [date])
        End Function
        
        Public Function getCouponGroup(ByVal token As String, ByVal [date] As Date) As ImExStore.ServiceImEx.CouponGroupList Implements ImExStore.ServiceImEx.ServiceImExSoap.getCouponGroup
            Return MyBase.Channel.getCouponGroup(token, [date])
        End Function
        
        Public Function getCoupon(ByVal token As String, ByVal [date] As Date) As ImExStore.ServiceImEx.CouponList Implements ImExStore.ServiceImEx.ServiceImExSoap.getCoupon
            Return MyBase.Channel.getCoupon(token, [date])
        End Function
        
        ''' <summary>
        ''' First of the put methods. Each one sends the whole list in a single request and returns
        ''' an ImExStatus, and the status value is returned to the caller exactly as it came back
        ''' from the channel.
        ''' </summary>
        Public Function putCoupon(ByVal token As String, ByVal list As ImExStore.ServiceImEx.CouponList) As ImExStore.ServiceImEx.ImExStatus Implements ImExStore.ServiceImEx.ServiceImExSoap.putCoupon
            Return MyBase.Channel.putCoupon(token, list)
        End Function
        
        Public Function getPromo(ByVal token As String, ByVal branchID As String, ByVal [date] As Date) As ImExStore.ServiceImEx.PromoList Implements ImExStore.ServiceImEx.ServiceImExSoap.getPromo
            Return MyBase.Channel.getPromo(token, branchID, [date])
        End Function
        
        Public Function getSupplier(ByVal token As String, ByVal [date] As Date) As ImExStore.ServiceImEx.SupplierList Implements ImExStore.ServiceImEx.ServiceImExSoap.getSupplier
            Return MyBase.Channel.getSupplier(token, [date])
        End Function
        
        Public Function getSupplierPrice(ByVal token As String, ByVal [date] As Date) As ImExStore.ServiceImEx.SupplierPriceList Implements ImExStore.ServiceImEx.ServiceImExSoap.getSupplierPrice
            Return MyBase.Channel.getSupplierPrice(token, [date])
        End Function
        
        ''' <summary>
        ''' Unlike getSupplierPrice, which is keyed by a date, this variant is keyed by a supplier
        ''' ID and takes no date. Both return a SupplierPriceList.
        ''' </summary>
        Public Function getSupplierPrice2(ByVal token As String, ByVal supplierID As String) As ImExStore.ServiceImEx.SupplierPriceList Implements ImExStore.ServiceImEx.ServiceImExSoap.getSupplierPrice2
            Return MyBase.Channel.getSupplierPrice2(token, supplierID)
        End Function
        
        ''' <summary>
        ''' Keyed by branch ID only, with no date. The contract pairs this read with confirmPO
        ''' below.
        ''' </summary>
        Public Function getPO(ByVal token As String, ByVal branchID As String) As ImExStore.ServiceImEx.POList Implements ImExStore.ServiceImEx.ServiceImExSoap.getPO
            Return MyBase.Channel.getPO(token, branchID)
        End Function
        
        ''' <summary>
        ''' Takes an ImExStatus, the same type the put methods return, and hands back an Integer
        ''' from the service as is. The getSO, getPB, getTransfer, getReceive, getCanvassing and
        ''' getWOProduction reads each have a confirm method of this same shape.
        ''' </summary>
        Public Function confirmPO(ByVal token As String, ByVal st As ImExStore.ServiceImEx.ImExStatus) As Integer Implements ImExStore.ServiceImEx.ServiceImExSoap.confirmPO
            Return MyBase.Channel.confirmPO(token, st)
        End Function
        
        ''' <summary>
        ''' Sends a whole list in one request. If the call throws, this method yields no ImExStatus
        ''' at all, so the caller only learns the outcome through the exception.
        ''' </summary>
        Public Function putGR(ByVal token As String, ByVal list As ImExStore.ServiceImEx.GRList) As ImExStore.ServiceImEx.ImExStatus Implements ImExStore.ServiceImEx.ServiceImExSoap.putGR
            Return MyBase.Channel.putGR(token, list)
        End Function
        
        Public Function putPRet(ByVal token As String, ByVal list As ImExStore.ServiceImEx.PRetList) As ImExStore.ServiceImEx.ImExStatus Implements ImExStore.ServiceImEx.ServiceImExSoap.putPRet
            Return MyBase.Channel.putPRet(token, list)
        End Function
        
        Public Function getCustomer(ByVal token As String, ByVal [date] As Date) As ImExStore.ServiceImEx.CustomerList Implements ImExStore.ServiceImEx.ServiceImExSoap.getCustomer
            Return MyBase.Channel.getCustomer(token, [date])
        End Function
        
        ''' <summary>
        ''' Sales orders appear in both directions in this contract. getSO reads them by branch,
        ''' confirmSO acknowledges them, and putSO sends them, so one SOList type serves as both
        ''' request and response.
        ''' </summary>
        Public Function getSO(ByVal token As String, ByVal branchID As String) As ImExStore.ServiceImEx.SOList Implements ImExStore.ServiceImEx.ServiceImExSoap.getSO
            Return MyBase.Channel.getSO(token, branchID)
        End Function
        
        Public Function confirmSO(ByVal token As String, ByVal st As ImExStore.ServiceImEx.ImExStatus) As Integer Implements ImExStore.ServiceImEx.ServiceImExSoap.confirmSO
            Return MyBase.Channel.confirmSO(token, st)
        End Function
        
        ''' <summary>
        ''' Sends an SOList, the same type getSO returns, and gets back an ImExStatus like the other
        ''' put methods.
        ''' </summary>
        Public Function putSO(ByVal token As String, ByVal list As ImExStore.ServiceImEx.SOList) As ImExStore.ServiceImEx.ImExStatus Implements ImExStore.ServiceImEx.ServiceImExSoap.putSO
            Return MyBase.Channel.putSO(token, list)
        End Function
        
        Public Function putDO(ByVal token As String, ByVal list As ImExStore.ServiceImEx.DOList) As ImExStore.ServiceImEx.ImExStatus Implements ImExStore.ServiceImEx.ServiceImExSoap.putDO
            Return MyBase.Channel.putDO(token, list)
        End Function
        
        Public Function putSRet(ByVal token As String, ByVal list As ImExStore.ServiceImEx.SRetList) As ImExStore.ServiceImEx.ImExStatus Implements ImExStore.ServiceImEx.ServiceImExSoap.putSRet
            Return MyBase.Channel.putSRet(token, list)
        End Function
        
        Public Function putOwnUse(ByVal token As String, ByVal list As ImExStore.ServiceImEx.OwnUseList) As ImExStore.ServiceImEx.ImExStatus Implements ImExStore.ServiceImEx.ServiceImExSoap.putOwnUse
            Return MyBase.Channel.putOwnUse(token, list)
        End Function
        
        Public Function putReconcile(ByVal token As String, ByVal list As ImExStore.ServiceImEx.ReconcileList) As ImExStore.ServiceImEx.ImExStatus Implements ImExStore.ServiceImEx.ServiceImExSoap.putReconcile
            Return MyBase.Channel.putReconcile(token, list)
        End Function
        
        Public Function putWaste(ByVal token As String, ByVal list As ImExStore.ServiceImEx.WasteList) As ImExStore.ServiceImEx.ImExStatus Implements ImExStore.ServiceImEx.ServiceImExSoap.putWaste
            Return MyBase.Channel.putWaste(token, list)
        End Function
        
        ''' <summary>
        ''' PB, like Transfer, Receive and Canvassing below, has a put, a get by branch and a
        ''' confirm. Each of these is a separate round trip on the same channel.
        ''' </summary>
        Public Function putPB(ByVal token As String, ByVal list As ImExStore.ServiceImEx.PBList) As ImExStore.ServiceImEx.ImExStatus Implements ImExStore.ServiceImEx.ServiceImExSoap.putPB
            Return MyBase.Channel.putPB(token, list)
        End Function
        
        ''' <summary>
        ''' Reads by branch ID, like the other reads that are paired with a confirm method.
        ''' </summary>
        Public Function getPB(ByVal token As String, ByVal branchID As String) As ImExStore.ServiceImEx.PBList Implements ImExStore.ServiceImEx.ServiceImExSoap.getPB
            Return MyBase.Channel.getPB(token, branchID)
        End Function
        
        ''' <summary>
        ''' Confirm method for PB, with the same ImExStatus in and Integer out as confirmPO.
        ''' </summary>
        Public Function confirmPB(ByVal token As String, ByVal st As ImExStore.ServiceImEx.ImExStatus) As Integer Implements ImExStore.ServiceImEx.ServiceImExSoap.confirmPB
            Return MyBase.Channel.confirmPB(token, st)
        End Function
        
        ''' <summary>
        ''' Sends a TransferList, the same type getTransfer returns, and returns the service's
        ''' ImExStatus.
        ''' </summary>
        Public Function putTransfer(ByVal token As String, ByVal list As ImExStore.ServiceImEx.TransferList) As ImExStore.ServiceImEx.ImExStatus Implements ImExStore.ServiceImEx.ServiceImExSoap.putTransfer
            Return MyBase.Channel.putTransfer(token, list)
        End Function
        
        Public Function getTransfer(ByVal token As String, ByVal branchID As String) As ImExStore.ServiceImEx.TransferList Implements ImExStore.ServiceImEx.ServiceImExSoap.getTransfer
            Return MyBase.Channel.getTransfer(token, branchID)
        End Function
        
        Public Function confirmTransfer(ByVal token As String, ByVal st As ImExStore.ServiceImEx.ImExStatus) As Integer Implements ImExStore.ServiceImEx.ServiceImExSoap.confirmTransfer
            Return MyBase.Channel.confirmTransfer(token, st)
        End Function
        
        ''' <summary>
        ''' Sends a ReceiveList, the same type getReceive returns, and returns the service's
        ''' ImExStatus.
        ''' </summary>
        Public Function putReceive(ByVal token As String, ByVal list As ImExStore.ServiceImEx.ReceiveList) As ImExStore.ServiceImEx.ImExStatus Implements ImExStore.ServiceImEx.ServiceImExSoap.putReceive
            Return MyBase.Channel.putReceive(token, list)
        End Function
        
        Public Function getReceive(ByVal token As String, ByVal branchID As String) As ImExStore.ServiceImEx.ReceiveList Implements ImExStore.ServiceImEx.ServiceImExSoap.getReceive
            Return MyBase.Channel.getReceive(token, branchID)
        End Function
        
        Public Function confirmReceive(ByVal token As String, ByVal st As ImExStore.ServiceImEx.ImExStatus) As Integer Implements ImExStore.ServiceImEx.ServiceImExSoap.confirmReceive
            Return MyBase.Channel.confirmReceive(token, st)
        End Function
        
        Public Function putCanvassingLoad(ByVal token As String, ByVal list As ImExStore.ServiceImEx.CanvassingLoadList) As ImExStore.ServiceImEx.ImExStatus Implements ImExStore.ServiceImEx.ServiceImExSoap.putCanvassingLoad
            Return MyBase.Channel.putCanvassingLoad(token, list)
        End Function
        
        ''' <summary>
        ''' Unlike getCanvassing, which takes only a branch ID, this read takes both a branch ID and
        ''' a date, and its result type matches the list that putCanvassingLoad sends.
        ''' </summary>
        Public Function getCanvassingLoad(ByVal token As String, ByVal branchID As String, ByVal [date] As Date) As ImExStore.ServiceImEx.CanvassingLoadList Implements ImExStore.ServiceImEx.ServiceImExSoap.getCanvassingLoad
            Return MyBase.Channel.getCanvassingLoad(token, branchID, [date])
        End Function
        
        Public Function putCanvassing(ByVal token As String, ByVal list As ImExStore.ServiceImEx.CanvassingList) As ImExStore.ServiceImEx.ImExStatus Implements ImExStore.ServiceImEx.ServiceImExSoap.putCanvassing
            Return MyBase.Channel.putCanvassing(token, list)
        End Function
        
        Public Function getCanvassing(ByVal token As String, ByVal branchID As String) As ImExStore.ServiceImEx.CanvassingList Implements ImExStore.ServiceImEx.ServiceImExSoap.getCanvassing
            Return MyBase.Channel.getCanvassing(token, branchID)
        End Function
        
        Public Function confirmCanvassing(ByVal token As String, ByVal st As ImExStore.ServiceImEx.ImExStatus) As Integer Implements ImExStore.ServiceImEx.ServiceImExSoap.confirmCanvassing
            Return MyBase.Channel.confirmCanvassing(token, st)
        End Function
        
        ''' <summary>
        ''' The stock and sales puts from here down send their lists and return an ImExStatus, like
        ''' the other put methods. None of them has a matching get or confirm in this contract.
        ''' </summary>
        Public Function putStockMovement(ByVal token As String, ByVal list As ImExStore.ServiceImEx.StockMovementList) As ImExStore.ServiceImEx.ImExStatus Implements ImExStore.ServiceImEx.ServiceImExSoap.putStockMovement
            Return MyBase.Channel.putStockMovement(token, list)
        End Function
        
        Public Function putStockOnHand(ByVal token As String, ByVal list As ImExStore.ServiceImEx.StockOnHandList) As ImExStore.ServiceImEx.ImExStatus Implements ImExStore.ServiceImEx.ServiceImExSoap.putStockOnHand
            Return MyBase.Channel.putStockOnHand(token, list)
        End Function
        
        Public Function putShift(ByVal token As String, ByVal list As ImExStore.ServiceImEx.ShiftList) As ImExStore.ServiceImEx.ImExStatus Implements ImExStore.ServiceImEx.ServiceImExSoap.putShift
            Return MyBase.Channel.putShift(token, list)
        End Function
        
        Public Function putPOS(ByVal token As String, ByVal list As ImExStore.ServiceImEx.POSList) As ImExStore.ServiceImEx.ImExStatus Implements ImExStore.ServiceImEx.ServiceImExSoap.putPOS
            Return MyBase.Channel.putPOS(token, list)
        End Function
        
        Public Function putBPP(ByVal token As String, ByVal list As ImExStore.ServiceImEx.BPPList) As ImExStore.ServiceImEx.ImExStatus Implements ImExStore.ServiceImEx.ServiceImExSoap.putBPP
            Return MyBase.Channel.putBPP(token, list)
        End Function
        
        ''' <summary>
        ''' WOProduction has a get by branch and a confirm, but no put. Its results come back
        ''' through putProduction, which takes a different list type.
        ''' </summary>
        Public Function getWOProduction(ByVal token As String, ByVal branchID As String) As ImExStore.ServiceImEx.WOProductionList Implements ImExStore.ServiceImEx.ServiceImExSoap.getWOProduction
            Return MyBase.Channel.getWOProduction(token, branchID)
        End Function
        
        Public Function confirmWOProduction(ByVal token As String, ByVal st As ImExStore.ServiceImEx.ImExStatus) As Integer Implements ImExStore.ServiceImEx.ServiceImExSoap.confirmWOProduction
            Return MyBase.Channel.confirmWOProduction(token, st)
        End Function
        
        ''' <summary>
        ''' Sends a ProductionList, a different type from the WOProductionList that getWOProduction
        ''' returns.
        ''' </summary>
        Public Function putProduction(ByVal token As String, ByVal list As ImExStore.ServiceImEx.ProductionList) As ImExStore.ServiceImEx.ImExStatus Implements ImExStore.ServiceImEx.ServiceImExSoap.putProduction
            Return MyBase.Channel.putProduction(token, list)
        End Function
        
        Public Function putTopUpIsmart(ByVal token As String, ByVal list As ImExStore.ServiceImEx.TopUpIsmartList) As ImExStore.ServiceImEx.ImExStatus Implements ImExStore.ServiceImEx.ServiceImExSoap.putTopUpIsmart
            Return MyBase.Channel.putTopUpIsmart(token, list)
        End Function
        
        ''' <summary>
        ''' The only put that takes a branch ID, and it comes last, after the list. Positional
        ''' callers must keep that order, or the list and the branch ID will not line up with the
        ''' parameters.
        ''' </summary>
        Public Function putMember(ByVal token As String, ByVal list As ImExStore.ServiceImEx.MemberList, ByVal branchId As String) As ImExStore.ServiceImEx.ImExStatus Implements ImExStore.ServiceImEx.ServiceImExSoap.putMember
            Return MyBase.Channel.putMember(token, list, branchId)
        End Function
        
        Public Function putUserAttendance(ByVal token As String, ByVal list As ImExStore.ServiceImEx.UserAttendanceList) As ImExStore.ServiceImEx.ImExStatus Implements ImExStore.ServiceImEx.ServiceImExSoap.putUserAttendance
            Return MyBase.Channel.putUserAttendance(token, list)
        End Function
        
        ''' <summary>
        ''' The only operation that is a Sub. It takes no token, just a PingData value, and returns
        ''' nothing, so the caller can see a failure only as an exception from the channel.
        ''' </summary>
        Public Sub branchPing(ByVal data As ImExStore.ServiceImEx.PingData) Implements ImExStore.ServiceImEx.ServiceImExSoap.branchPing
            ' Goes through the same lazily opened Channel as every other operation, so a client
            ' faulted by an earlier call fails here too.
            MyBase.Channel.branchPing(data)
        End Sub
    End Class
End Namespace
