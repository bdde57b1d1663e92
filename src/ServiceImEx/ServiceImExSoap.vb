Namespace ServiceImEx
    
    ''' <summary>
    ''' Generated service contract, so regenerating the reference overwrites hand edits here.
    ''' ConfigurationName must equal the contract attribute of the client endpoint in the
    ''' application configuration, or the proxy cannot find its endpoint. Every operation uses the
    ''' XmlSerializer, so each message type needs a public parameterless constructor and public
    ''' read/write members.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute(ConfigurationName:="ServiceImEx.ServiceImExSoap")>  _
    Public Interface ServiceImExSoap
        
        ''' <summary>
        ''' The service routes a request by its Action URI, which must match character for
        ''' character. ReplyAction "*" makes the client accept a reply whatever its action.
        ''' SupportFaults makes faults go through the XmlSerializer as well. StructuralObject,
        ''' RelatedEnd, EntityKeyMember arrays and M_Region arrays are registered as known types on
        ''' every operation, so any message may carry them. A further derived type would need the
        ''' same registration on each operation that carries it. The date parameter is bracketed
        ''' because Date is a Visual Basic keyword, but it still goes on the wire as an element
        ''' named date. It is written as xs:dateTime, and its Kind decides whether a time-zone
        ''' offset is included.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/getRegion", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(StructuralObject)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(RelatedEnd)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(EntityKeyMember())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(M_Region()))>  _
        Function getRegion(ByVal token As String, ByVal [date] As Date) As ImExStore.ServiceImEx.RegionList
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/getSubRegion", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(StructuralObject)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(RelatedEnd)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(EntityKeyMember())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(M_Region()))>  _
        Function getSubRegion(ByVal token As String, ByVal [date] As Date) As ImExStore.ServiceImEx.SubRegionList
        
        ''' <summary>
        ''' Returns BranchList for the given date. Date is a Visual Basic value type, so a caller
        ''' cannot pass Nothing to mean "no date". Nothing converts to the minimum DateTime value,
        ''' and that value is serialized and sent like any other. How the service reads such a value
        ''' is not fixed by this contract. A caller that wants a real cut-off must supply an actual
        ''' date.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/getBranch", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(StructuralObject)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(RelatedEnd)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(EntityKeyMember())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(M_Region()))>  _
        Function getBranch(ByVal token As String, ByVal [date] As Date) As ImExStore.ServiceImEx.BranchList
        
        ''' <summary>
        ''' Returns BranchDetailList, which is a separate type from the BranchList of getBranch. A
        ''' caller that needs both lists makes two separate round trips. The token is an ordinary
        ''' string parameter, not a message header. It is therefore written as the first element
        ''' inside the SOAP body of this request, as it is for every operation here except
        ''' branchPing.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/getBranchDetail", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(StructuralObject)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(RelatedEnd)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(EntityKeyMember())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(M_Region()))>  _
        Function getBranchDetail(ByVal token As String, ByVal [date] As Date) As ImExStore.ServiceImEx.BranchDetailList
        
        ''' <summary>
        ''' Returns BranchGroupList. No operation in this contract declares a FaultContract. A SOAP
        ''' fault from the service therefore reaches the caller as a plain FaultException with no
        ''' typed detail; SupportFaults only chooses the serializer for the fault. Transport
        ''' problems show up as CommunicationException or TimeoutException instead, so callers need
        ''' to catch both kinds.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/getBranchGroup", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(StructuralObject)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(RelatedEnd)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(EntityKeyMember())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(M_Region()))>  _
        Function getBranchGroup(ByVal token As String, ByVal [date] As Date) As ImExStore.ServiceImEx.BranchGroupList
        
        ''' <summary>
        ''' Returns AccessGroupList. Every operation in this contract is declared synchronously,
        ''' with no Begin/End or Task variants. A call on a channel built from this interface blocks
        ''' the calling thread until the reply arrives or the binding's send timeout expires. A slow
        ''' or large download ties up that thread for the whole time.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/getAccessGroup", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(StructuralObject)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(RelatedEnd)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(EntityKeyMember())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(M_Region()))>  _
        Function getAccessGroup(ByVal token As String, ByVal [date] As Date) As ImExStore.ServiceImEx.AccessGroupList
        
        ''' <summary>
        ''' Scoped by branch as well as date, unlike the master-data lists before it that take only
        ''' a date.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/getUser", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(StructuralObject)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(RelatedEnd)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(EntityKeyMember())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(M_Region()))>  _
        Function getUser(ByVal token As String, ByVal branchID As String, ByVal [date] As Date) As ImExStore.ServiceImEx.UserList
        
        ''' <summary>
        ''' Returns UOMList for the given date. The Kind of the Date decides how the value looks on
        ''' the wire. A value from DateTime.Now has Kind Local and is written with the machine's
        ''' offset. DateTime.UtcNow has Kind Utc and is written with a trailing Z. A value built
        ''' from year, month and day has Kind Unspecified and carries no offset, which leaves the
        ''' service to choose its own time zone.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/getUOM", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(StructuralObject)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(RelatedEnd)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(EntityKeyMember())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(M_Region()))>  _
        Function getUOM(ByVal token As String, ByVal [date] As Date) As ImExStore.ServiceImEx.UOMList
        
        ''' <summary>
        ''' Returns ItemCategoryTypeList. Its Action differs from getItemCategory's only by the
        ''' trailing word Type. Routing compares the whole URI, so the two never collide. An edit
        ''' that copies one attribute block onto the other would still send the request to the wrong
        ''' handler, and the compiler would not notice.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/getItemCategoryType", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(StructuralObject)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(RelatedEnd)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(EntityKeyMember())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(M_Region()))>  _
        Function getItemCategoryType(ByVal token As String, ByVal [date] As Date) As ImExStore.ServiceImEx.ItemCategoryTypeList
        
        ''' <summary>
        ''' Returns ItemCategoryList. With XmlSerializerFormat, the ServiceKnownType entries are
        ''' added to the serializer's type mapping for this operation's messages. An element in the
        ''' reply that carries an xsi:type of one of those registered types can then be read where
        ''' its base type is expected.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/getItemCategory", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(StructuralObject)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(RelatedEnd)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(EntityKeyMember())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(M_Region()))>  _
        Function getItemCategory(ByVal token As String, ByVal [date] As Date) As ImExStore.ServiceImEx.ItemCategoryList
        
        ''' <summary>
        ''' Returns ItemList, always as one reply, because no parameter here asks for a page, offset
        ''' or count. A reply larger than the binding's received-message quota makes the whole call
        ''' fail with a communication error. The caller never gets a partial list. Such a failure
        ''' has to be handled by raising the quota, not by retrying.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/getItem", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(StructuralObject)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(RelatedEnd)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(EntityKeyMember())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(M_Region()))>  _
        Function getItem(ByVal token As String, ByVal [date] As Date) As ImExStore.ServiceImEx.ItemList
        
        ''' <summary>
        ''' Returns BOMList for the given date, with no branch argument. Every operation in this
        ''' contract returns a list, an ImExStatus, an Integer or nothing, and none of them returns
        ''' a token. The token string passed here must therefore be obtained outside this contract.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/getBOM", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(StructuralObject)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(RelatedEnd)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(EntityKeyMember())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(M_Region()))>  _
        Function getBOM(ByVal token As String, ByVal [date] As Date) As ImExStore.ServiceImEx.BOMList
        
        ''' <summary>
        ''' Returns ItemGroupList. With the XmlSerializer, the request body is made of one element
        ''' per parameter, named and ordered as declared. Adding, removing or reordering a parameter
        ''' changes what goes on the wire. Such a change only works if the service's own description
        ''' changes the same way.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/getItemGroup", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(StructuralObject)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(RelatedEnd)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(EntityKeyMember())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(M_Region()))>  _
        Function getItemGroup(ByVal token As String, ByVal [date] As Date) As ImExStore.ServiceImEx.ItemGroupList
        
        ''' <summary>
        ''' Returns ZoneList. Visual Basic ignores case in identifiers, but Action URIs and XML
        ''' element names are case-sensitive. The compiler will not flag "getZone" written as
        ''' "GetZone" in either place. The service would then fail to match the request, even though
        ''' the project still builds.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/getZone", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(StructuralObject)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(RelatedEnd)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(EntityKeyMember())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(M_Region()))>  _
        Function getZone(ByVal token As String, ByVal [date] As Date) As ImExStore.ServiceImEx.ZoneList
        
        ''' <summary>
        ''' Scoped by branch and date.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/getPriceChange", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(StructuralObject)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(RelatedEnd)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(EntityKeyMember())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(M_Region()))>  _
        Function getPriceChange(ByVal token As String, ByVal branchID As String, ByVal [date] As Date) As ImExStore.ServiceImEx.PriceChangeList
        
        ''' <summary>
        ''' Returns MemberGroupList. Member groups only come down from the service. Members go the
        ''' other way, through putMember with the separate MemberList type, and this contract has no
        ''' operation that downloads members.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/getMemberGroup", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(StructuralObject)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(RelatedEnd)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(EntityKeyMember())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(M_Region()))>  _
        Function getMemberGroup(ByVal token As String, ByVal [date] As Date) As ImExStore.ServiceImEx.MemberGroupList
        
        ''' <summary>
        ''' The parameter is spelled branchId here but branchID in getUser, getPromo and the others.
        ''' Parameter names become XML element names, which are case-sensitive, so the two spellings
        ''' must stay exactly as written.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/getItemDetail", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(StructuralObject)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(RelatedEnd)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(EntityKeyMember())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(M_Region()))>  _
        Function getItemDetail(ByVal token As String, ByVal branchId As String, ByVal [date] As Date) As ImExStore.ServiceImEx.ItemDetailList
        
        ''' <summary>
        ''' Returns CouponGroupList. Coupon groups flow only from the service to the client, since
        ''' no operation uploads them. Coupons themselves travel both ways through getCoupon and
        ''' putCoupon.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/getCouponGroup", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(StructuralObject)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(RelatedEnd)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(EntityKeyMember())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(M_Region()))>  _
        Function getCouponGroup(ByVal token As String, ByVal [date] As Date) As ImExStore.ServiceImEx.CouponGroupList
        
        ''' <summary>
        ''' CouponList is also the upload type of putCoupon.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/getCoupon", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(StructuralObject)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(RelatedEnd)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(EntityKeyMember())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(M_Region()))>  _
        Function getCoupon(ByVal token As String, ByVal [date] As Date) As ImExStore.ServiceImEx.CouponList
        
        ''' <summary>
        ''' The whole CouponList goes out in one request, and the returned ImExStatus is the
        ''' server's answer for that batch. The same CouponList type is what getCoupon returns.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/putCoupon", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(StructuralObject)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(RelatedEnd)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(EntityKeyMember())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(M_Region()))>  _
        Function putCoupon(ByVal token As String, ByVal list As ImExStore.ServiceImEx.CouponList) As ImExStore.ServiceImEx.ImExStatus
        
        ''' <summary>
        ''' Scoped by branch and date.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/getPromo", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(StructuralObject)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(RelatedEnd)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(EntityKeyMember())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(M_Region()))>  _
        Function getPromo(ByVal token As String, ByVal branchID As String, ByVal [date] As Date) As ImExStore.ServiceImEx.PromoList
        
        ''' <summary>
        ''' Returns SupplierList for the given date. Supplier prices come either by date through
        ''' getSupplierPrice or by a single supplierID string through getSupplierPrice2. Neither
        ''' price call takes the SupplierList returned here.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/getSupplier", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(StructuralObject)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(RelatedEnd)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(EntityKeyMember())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(M_Region()))>  _
        Function getSupplier(ByVal token As String, ByVal [date] As Date) As ImExStore.ServiceImEx.SupplierList
        
        ''' <summary>
        ''' Date-based counterpart of getSupplierPrice2, with the same result type.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/getSupplierPrice", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(StructuralObject)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(RelatedEnd)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(EntityKeyMember())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(M_Region()))>  _
        Function getSupplierPrice(ByVal token As String, ByVal [date] As Date) As ImExStore.ServiceImEx.SupplierPriceList
        
        ''' <summary>
        ''' Filtered by supplier instead of by date, yet it returns the same SupplierPriceList type
        ''' as getSupplierPrice, so a change to that type affects both calls.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/getSupplierPrice2", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(StructuralObject)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(RelatedEnd)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(EntityKeyMember())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(M_Region()))>  _
        Function getSupplierPrice2(ByVal token As String, ByVal supplierID As String) As ImExStore.ServiceImEx.SupplierPriceList
        
        ''' <summary>
        ''' Takes a branch and no date, so which orders come back is decided entirely by the
        ''' service. confirmPO is the matching acknowledgement.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/getPO", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(StructuralObject)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(RelatedEnd)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(EntityKeyMember())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(M_Region()))>  _
        Function getPO(ByVal token As String, ByVal branchID As String) As ImExStore.ServiceImEx.POList
        
        ''' <summary>
        ''' Sends an ImExStatus back for what getPO returned. The Integer result is produced by the
        ''' service and carries no meaning defined in this contract.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/confirmPO", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(StructuralObject)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(RelatedEnd)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(EntityKeyMember())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(M_Region()))>  _
        Function confirmPO(ByVal token As String, ByVal st As ImExStore.ServiceImEx.ImExStatus) As Integer
        
        ''' <summary>
        ''' Each put operation sends its whole list in one request and gets back one ImExStatus for
        ''' that batch.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/putGR", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(StructuralObject)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(RelatedEnd)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(EntityKeyMember())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(M_Region()))>  _
        Function putGR(ByVal token As String, ByVal list As ImExStore.ServiceImEx.GRList) As ImExStore.ServiceImEx.ImExStatus
        
        ''' <summary>
        ''' Uploads a PRetList and returns one ImExStatus. No get or confirm operation exists for
        ''' it. ImExStatus travels in both directions in this contract. Put operations receive it
        ''' from the service, while confirmPO, confirmSO and the other confirm operations send it to
        ''' the service, so the one type must make sense both ways.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/putPRet", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(StructuralObject)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(RelatedEnd)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(EntityKeyMember())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(M_Region()))>  _
        Function putPRet(ByVal token As String, ByVal list As ImExStore.ServiceImEx.PRetList) As ImExStore.ServiceImEx.ImExStatus
        
        ''' <summary>
        ''' Returns CustomerList for the given date. The request body holds exactly two elements,
        ''' token then date, in that order. A service that expects other names or another order will
        ''' not bind them.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/getCustomer", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(StructuralObject)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(RelatedEnd)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(EntityKeyMember())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(M_Region()))>  _
        Function getCustomer(ByVal token As String, ByVal [date] As Date) As ImExStore.ServiceImEx.CustomerList
        
        ''' <summary>
        ''' Branch only, no date, like getPO. SOList is also the payload of putSO, so a change to
        ''' that type affects both directions.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/getSO", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(StructuralObject)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(RelatedEnd)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(EntityKeyMember())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(M_Region()))>  _
        Function getSO(ByVal token As String, ByVal branchID As String) As ImExStore.ServiceImEx.SOList
        
        ''' <summary>
        ''' Acknowledges what getSO returned. The Integer result is defined by the service.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/confirmSO", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(StructuralObject)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(RelatedEnd)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(EntityKeyMember())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(M_Region()))>  _
        Function confirmSO(ByVal token As String, ByVal st As ImExStore.ServiceImEx.ImExStatus) As Integer
        
        ''' <summary>
        ''' Sends the same SOList type that getSO returns.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/putSO", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(StructuralObject)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(RelatedEnd)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(EntityKeyMember())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(M_Region()))>  _
        Function putSO(ByVal token As String, ByVal list As ImExStore.ServiceImEx.SOList) As ImExStore.ServiceImEx.ImExStatus
        
        ''' <summary>
        ''' Uploads a DOList as a single batch. If the call times out or the connection drops, no
        ''' ImExStatus comes back. The caller then cannot tell from this call whether the service
        ''' had already applied the batch before the failure.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/putDO", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(StructuralObject)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(RelatedEnd)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(EntityKeyMember())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(M_Region()))>  _
        Function putDO(ByVal token As String, ByVal list As ImExStore.ServiceImEx.DOList) As ImExStore.ServiceImEx.ImExStatus
        
        ''' <summary>
        ''' putSRet and putPRet have the same parameter names and differ only in Action and list
        ''' type. Swapping their list types would be a compile error. Swapping their Action strings
        ''' would compile, and each batch would then be routed to the other operation's handler on
        ''' the service.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/putSRet", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(StructuralObject)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(RelatedEnd)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(EntityKeyMember())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(M_Region()))>  _
        Function putSRet(ByVal token As String, ByVal list As ImExStore.ServiceImEx.SRetList) As ImExStore.ServiceImEx.ImExStatus
        
        ''' <summary>
        ''' Uploads an OwnUseList. Because ReplyAction is "*", the client does not check the Action
        ''' of the reply. A mistake in the service's reply Action would go unnoticed here, and only
        ''' a reply body that does not match ImExStatus would cause an error.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/putOwnUse", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(StructuralObject)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(RelatedEnd)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(EntityKeyMember())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(M_Region()))>  _
        Function putOwnUse(ByVal token As String, ByVal list As ImExStore.ServiceImEx.OwnUseList) As ImExStore.ServiceImEx.ImExStatus
        
        ''' <summary>
        ''' Uploads a ReconcileList. No put signature has a paging or continuation parameter, so the
        ''' whole set travels as one request. It has to fit within the size quota of the service's
        ''' receiving binding, or the call fails as a whole.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/putReconcile", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(StructuralObject)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(RelatedEnd)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(EntityKeyMember())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(M_Region()))>  _
        Function putReconcile(ByVal token As String, ByVal list As ImExStore.ServiceImEx.ReconcileList) As ImExStore.ServiceImEx.ImExStatus
        
        ''' <summary>
        ''' Uploads a WasteList. Every put operation names its payload parameter list. That name
        ''' becomes the body element the service expects, so renaming the parameter in Visual Basic
        ''' would make the service miss the payload even though the code still compiles.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/putWaste", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(StructuralObject)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(RelatedEnd)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(EntityKeyMember())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(M_Region()))>  _
        Function putWaste(ByVal token As String, ByVal list As ImExStore.ServiceImEx.WasteList) As ImExStore.ServiceImEx.ImExStatus
        
        ''' <summary>
        ''' Sends the same PBList type that getPB returns.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/putPB", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(StructuralObject)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(RelatedEnd)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(EntityKeyMember())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(M_Region()))>  _
        Function putPB(ByVal token As String, ByVal list As ImExStore.ServiceImEx.PBList) As ImExStore.ServiceImEx.ImExStatus
        
        ''' <summary>
        ''' Branch only, no date. PBList is shared with putPB, so one type change affects both
        ''' upload and download.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/getPB", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(StructuralObject)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(RelatedEnd)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(EntityKeyMember())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(M_Region()))>  _
        Function getPB(ByVal token As String, ByVal branchID As String) As ImExStore.ServiceImEx.PBList
        
        ''' <summary>
        ''' Acknowledges what getPB returned. The Integer result is defined by the service.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/confirmPB", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(StructuralObject)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(RelatedEnd)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(EntityKeyMember())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(M_Region()))>  _
        Function confirmPB(ByVal token As String, ByVal st As ImExStore.ServiceImEx.ImExStatus) As Integer
        
        ''' <summary>
        ''' Sends the same TransferList type that getTransfer returns.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/putTransfer", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(StructuralObject)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(RelatedEnd)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(EntityKeyMember())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(M_Region()))>  _
        Function putTransfer(ByVal token As String, ByVal list As ImExStore.ServiceImEx.TransferList) As ImExStore.ServiceImEx.ImExStatus
        
        ''' <summary>
        ''' Branch only, no date. TransferList is shared with putTransfer.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/getTransfer", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(StructuralObject)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(RelatedEnd)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(EntityKeyMember())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(M_Region()))>  _
        Function getTransfer(ByVal token As String, ByVal branchID As String) As ImExStore.ServiceImEx.TransferList
        
        ''' <summary>
        ''' Acknowledges what getTransfer returned. The Integer result is defined by the service.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/confirmTransfer", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(StructuralObject)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(RelatedEnd)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(EntityKeyMember())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(M_Region()))>  _
        Function confirmTransfer(ByVal token As String, ByVal st As ImExStore.ServiceImEx.ImExStatus) As Integer
        
        ''' <summary>
        ''' Sends the same ReceiveList type that getReceive returns.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/putReceive", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(StructuralObject)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(RelatedEnd)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(EntityKeyMember())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(M_Region()))>  _
        Function putReceive(ByVal token As String, ByVal list As ImExStore.ServiceImEx.ReceiveList) As ImExStore.ServiceImEx.ImExStatus
        
        ''' <summary>
        ''' Branch only, no date. ReceiveList is shared with putReceive.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/getReceive", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(StructuralObject)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(RelatedEnd)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(EntityKeyMember())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(M_Region()))>  _
        Function getReceive(ByVal token As String, ByVal branchID As String) As ImExStore.ServiceImEx.ReceiveList
        
        ''' <summary>
        ''' Acknowledges what getReceive returned. The Integer result is defined by the service.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/confirmReceive", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(StructuralObject)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(RelatedEnd)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(EntityKeyMember())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(M_Region()))>  _
        Function confirmReceive(ByVal token As String, ByVal st As ImExStore.ServiceImEx.ImExStatus) As Integer
        
        ''' <summary>
        ''' Sends the same CanvassingLoadList type that getCanvassingLoad returns.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/putCanvassingLoad", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(StructuralObject)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(RelatedEnd)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(EntityKeyMember())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(M_Region()))>  _
        Function putCanvassingLoad(ByVal token As String, ByVal list As ImExStore.ServiceImEx.CanvassingLoadList) As ImExStore.ServiceImEx.ImExStatus
        
        ''' <summary>
        ''' Scoped by both branch and date. CanvassingLoadList is shared with putCanvassingLoad.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/getCanvassingLoad", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(StructuralObject)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(RelatedEnd)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(EntityKeyMember())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(M_Region()))>  _
        Function getCanvassingLoad(ByVal token As String, ByVal branchID As String, ByVal [date] As Date) As ImExStore.ServiceImEx.CanvassingLoadList
        
        ''' <summary>
        ''' Sends the same CanvassingList type that getCanvassing returns.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/putCanvassing", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(StructuralObject)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(RelatedEnd)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(EntityKeyMember())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(M_Region()))>  _
        Function putCanvassing(ByVal token As String, ByVal list As ImExStore.ServiceImEx.CanvassingList) As ImExStore.ServiceImEx.ImExStatus
        
        ''' <summary>
        ''' Takes only a branch, while getCanvassingLoad also takes a date. CanvassingList is shared
        ''' with putCanvassing.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/getCanvassing", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(StructuralObject)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(RelatedEnd)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(EntityKeyMember())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(M_Region()))>  _
        Function getCanvassing(ByVal token As String, ByVal branchID As String) As ImExStore.ServiceImEx.CanvassingList
        
        ''' <summary>
        ''' Acknowledges what getCanvassing returned. The Integer result is defined by the service.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/confirmCanvassing", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(StructuralObject)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(RelatedEnd)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(EntityKeyMember())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(M_Region()))>  _
        Function confirmCanvassing(ByVal token As String, ByVal st As ImExStore.ServiceImEx.ImExStatus) As Integer
        
        ''' <summary>
        ''' Uploads a StockMovementList. Nothing in this contract ties this call to putStockOnHand.
        ''' Each is a separate request with its own ImExStatus, so one may succeed while the other
        ''' faults. Any ordering or pairing between them has to be kept by the caller.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/putStockMovement", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(StructuralObject)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(RelatedEnd)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(EntityKeyMember())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(M_Region()))>  _
        Function putStockMovement(ByVal token As String, ByVal list As ImExStore.ServiceImEx.StockMovementList) As ImExStore.ServiceImEx.ImExStatus
        
        ''' <summary>
        ''' Uploads a StockOnHandList. A put can end in two ways. A fault raises an exception and
        ''' returns no ImExStatus at all. Otherwise the returned ImExStatus carries the service's
        ''' answer for the batch. A caller has to handle both outcomes.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/putStockOnHand", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(StructuralObject)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(RelatedEnd)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(EntityKeyMember())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(M_Region()))>  _
        Function putStockOnHand(ByVal token As String, ByVal list As ImExStore.ServiceImEx.StockOnHandList) As ImExStore.ServiceImEx.ImExStatus
        
        ''' <summary>
        ''' Uploads a ShiftList. Visual Basic allows overloading, but WCF rejects two operations
        ''' with the same name in one contract. A second putShift signature would need its own Name
        ''' and Action in OperationContractAttribute, or channel creation would fail.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/putShift", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(StructuralObject)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(RelatedEnd)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(EntityKeyMember())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(M_Region()))>  _
        Function putShift(ByVal token As String, ByVal list As ImExStore.ServiceImEx.ShiftList) As ImExStore.ServiceImEx.ImExStatus
        
        ''' <summary>
        ''' Uploads a POSList. The XmlSerializer needs serialization code for every message type in
        ''' this contract. Unless that code is generated ahead of time, it is built at run time. The
        ''' first call through a new channel can therefore be much slower than later ones.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/putPOS", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(StructuralObject)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(RelatedEnd)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(EntityKeyMember())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(M_Region()))>  _
        Function putPOS(ByVal token As String, ByVal list As ImExStore.ServiceImEx.POSList) As ImExStore.ServiceImEx.ImExStatus
        
        ''' <summary>
        ''' Uploads a BPPList. ServiceKnownType attributes apply to the operation that carries them.
        ''' Removing them here but not elsewhere would change only the type mapping used for this
        ''' operation's messages, while every other operation kept the full set.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/putBPP", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(StructuralObject)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(RelatedEnd)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(EntityKeyMember())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(M_Region()))>  _
        Function putBPP(ByVal token As String, ByVal list As ImExStore.ServiceImEx.BPPList) As ImExStore.ServiceImEx.ImExStatus
        
        ''' <summary>
        ''' Branch only, no date. It returns WOProductionList, a different type from the
        ''' ProductionList that putProduction uploads.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/getWOProduction", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(StructuralObject)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(RelatedEnd)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(EntityKeyMember())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(M_Region()))>  _
        Function getWOProduction(ByVal token As String, ByVal branchID As String) As ImExStore.ServiceImEx.WOProductionList
        
        ''' <summary>
        ''' Acknowledges what getWOProduction returned. The Integer result is defined by the
        ''' service.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/confirmWOProduction", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(StructuralObject)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(RelatedEnd)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(EntityKeyMember())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(M_Region()))>  _
        Function confirmWOProduction(ByVal token As String, ByVal st As ImExStore.ServiceImEx.ImExStatus) As Integer
        
        ''' <summary>
        ''' Uploads ProductionList, which is not the WOProductionList type downloaded by
        ''' getWOProduction.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/putProduction", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(StructuralObject)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(RelatedEnd)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(EntityKeyMember())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(M_Region()))>  _
        Function putProduction(ByVal token As String, ByVal list As ImExStore.ServiceImEx.ProductionList) As ImExStore.ServiceImEx.ImExStatus
        
        ''' <summary>
        ''' Uploads a TopUpIsmartList. The operation name comes from the method name exactly as
        ''' written, mixed case included. Spelling it putTopUpISmart, for example, would send a
        ''' differently named wrapper element that the service would not match, even if the Action
        ''' were left unchanged.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/putTopUpIsmart", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(StructuralObject)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(RelatedEnd)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(EntityKeyMember())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(M_Region()))>  _
        Function putTopUpIsmart(ByVal token As String, ByVal list As ImExStore.ServiceImEx.TopUpIsmartList) As ImExStore.ServiceImEx.ImExStatus
        
        ''' <summary>
        ''' Here branchId comes after the list, while the get operations put the branch right after
        ''' the token. With the XmlSerializer the parameter order and names fix the order and names
        ''' of the elements in the SOAP body, so neither can change unless the service changes too.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/putMember", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(StructuralObject)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(RelatedEnd)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(EntityKeyMember())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(M_Region()))>  _
        Function putMember(ByVal token As String, ByVal list As ImExStore.ServiceImEx.MemberList, ByVal branchId As String) As ImExStore.ServiceImEx.ImExStatus
        
        ''' <summary>
        ''' Uploads a UserAttendanceList and returns one ImExStatus. Unlike putMember, it takes no
        ''' branch argument. Users are downloaded by getUser with a branch and a date, but
        ''' attendance goes up with only the token and the list.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/putUserAttendance", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(StructuralObject)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(RelatedEnd)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(EntityKeyMember())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(M_Region()))>  _
        Function putUserAttendance(ByVal token As String, ByVal list As ImExStore.ServiceImEx.UserAttendanceList) As ImExStore.ServiceImEx.ImExStatus
        
        ''' <summary>
        ''' Declared as a Sub but not marked one-way, so the call still waits for the server's reply
        ''' and a fault still raises an exception in the caller. It is the only operation without a
        ''' separate token argument, so anything the server needs must travel inside PingData.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/branchPing", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(StructuralObject)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(RelatedEnd)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(EntityKeyMember())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(M_Region()))>  _
        Sub branchPing(ByVal data As ImExStore.ServiceImEx.PingData)
        
    End Interface
    
End Namespace
