' Defines the data shapes that carry point-of-sale transactions and payment records as XML through
' XmlSerializer, all under one shared XML namespace. POSData bundles one S_POS2 header with arrays
' of detail, payment, BOM, promo and promo-detail records, so a whole transaction travels as one
' object; BPPList carries an array of BPPData the same way. Every property here wraps a private
' field: its setter stores the value and then raises a change notification naming that property,
' so bound views see each assignment. No validation, totals or cross-record checks happen in these
' types, so values such as TotalAmount or Subtotal arrive already computed by whoever fills them.
Namespace ServiceImEx
	
	<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
	 System.SerializableAttribute(),  _
	 System.Diagnostics.DebuggerStepThroughAttribute(),  _
	 System.ComponentModel.DesignerCategoryAttribute("code"),  _
	 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
	Partial Public Class S_BPPPaymentMethod
		Inherits EntityObject
		
		''' <summary>
		''' ID is a plain Integer, so XmlSerializer always writes it, as 0 when never assigned. The
		''' Nullable fields below can instead be sent as nil.
		''' </summary>
		Private idField As Integer
		
		''' <summary>
		''' BPPNo, PaymentMethod, RefNo and the other string fields accept any text; no format,
		''' length or presence is enforced in this type.
		''' </summary>
		Private bPPNoField As String
		
		''' <summary>
		''' Nullable so a record can carry no date. Because its property sets IsNullable, Nothing is
		''' written as an empty element marked xsi:nil rather than being dropped, and it reads back
		''' as Nothing.
		''' </summary>
		Private bPPDateField As System.Nullable(Of Date)
		
		Private paymentMethodField As String
		
		Private refNoField As String
		
		Private eDCIdField As String
		
		''' <summary>
		''' CardNo, CardType and VerifyNo are free strings stored exactly as assigned; nothing here
		''' checks that they match each other or the PaymentMethod value.
		''' </summary>
		Private cardNoField As String
		
		Private cardTypeField As String
		
		Private verifyNoField As String
		
		''' <summary>
		''' Amount, ExtraChargeRate, ExtraChargeAmount and TotalAmount sit side by side with no code
		''' linking them. Setting Amount to 100 and ExtraChargeRate to 2 leaves ExtraChargeAmount
		''' and TotalAmount at whatever they held before, so the sender must keep all four
		''' consistent.
		''' </summary>
		Private amountField As System.Nullable(Of Double)
		
		Private extraChargeRateField As System.Nullable(Of Double)
		
		Private extraChargeAmountField As System.Nullable(Of Double)
		
		Private totalAmountField As System.Nullable(Of Double)
		
		Private exportedFileNoField As String
		
		Private uploadDateTimeField As System.Nullable(Of Date)
		
		''' <summary>
		''' The Order values 0 to 14 fix the element sequence for this type. XmlSerializer requires
		''' that once any member has an Order, every serialized member has one, so a new property
		''' also needs its own Order number or creating the serializer fails.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
		Public Property ID() As Integer
			Get
				Return Me.idField
			End Get
			Set
				' The value is stored before notifying, so a handler that reads ID during the
				' event sees the new value. The event fires on every assignment, even when the
				' value is unchanged.
				Me.idField = value
				Me.RaisePropertyChanged("ID")
			End Set
		End Property
		
		''' <summary>
		''' A string element without IsNullable is left out of the XML entirely when Nothing, so a
		''' receiver cannot tell Nothing from an absent element; an empty string is sent as an empty
		''' element instead.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
		Public Property BPPNo() As String
			Get
				Return Me.bPPNoField
			End Get
			Set
				Me.bPPNoField = value
				' Listeners identify the changed property by this literal, so it must match the
				' property name exactly; renaming BPPNo without changing the string leaves bound
				' views stale.
				Me.RaisePropertyChanged("BPPNo")
			End Set
		End Property
		
		<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=2)>  _
		Public Property BPPDate() As System.Nullable(Of Date)
			Get
				Return Me.bPPDateField
			End Get
			Set
				Me.bPPDateField = value
				Me.RaisePropertyChanged("BPPDate")
			End Set
		End Property
		
		<System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
		Public Property PaymentMethod() As String
			Get
				Return Me.paymentMethodField
			End Get
			Set
				Me.paymentMethodField = value
				Me.RaisePropertyChanged("PaymentMethod")
			End Set
		End Property
		
		<System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
		Public Property RefNo() As String
			Get
				Return Me.refNoField
			End Get
			Set
				Me.refNoField = value
				Me.RaisePropertyChanged("RefNo")
			End Set
		End Property
		
		<System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
		Public Property EDCId() As String
			Get
				Return Me.eDCIdField
			End Get
			Set
				Me.eDCIdField = value
				Me.RaisePropertyChanged("EDCId")
			End Set
		End Property
		
		<System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
		Public Property CardNo() As String
			Get
				Return Me.cardNoField
			End Get
			Set
				Me.cardNoField = value
				Me.RaisePropertyChanged("CardNo")
			End Set
		End Property
		
		<System.Xml.Serialization.XmlElementAttribute(Order:=7)>  _
		Public Property CardType() As String
			Get
				Return Me.cardTypeField
			End Get
			Set
				Me.cardTypeField = value
				Me.RaisePropertyChanged("CardType")
			End Set
		End Property
		
		<System.Xml.Serialization.XmlElementAttribute(Order:=8)>  _
		Public Property VerifyNo() As String
			Get
				Return Me.verifyNoField
			End Get
			Set
				Me.verifyNoField = value
				Me.RaisePropertyChanged("VerifyNo")
			End Set
		End Property
		
		''' <summary>
		''' IsNullable lets Amount be sent as nil, which is distinct from 0. Readers should test
		''' HasValue before using Value, because Value throws InvalidOperationException when the
		''' field is empty.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=9)>  _
		Public Property Amount() As System.Nullable(Of Double)
			Get
				Return Me.amountField
			End Get
			Set
				Me.amountField = value
				Me.RaisePropertyChanged("Amount")
			End Set
		End Property
		
		<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=10)>  _
		Public Property ExtraChargeRate() As System.Nullable(Of Double)
			Get
				Return Me.extraChargeRateField
			End Get
			Set
				Me.extraChargeRateField = value
				Me.RaisePropertyChanged("ExtraChargeRate")
			End Set
		End Property
		
		<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=11)>  _
		Public Property ExtraChargeAmount() As System.Nullable(Of Double)
			Get
				Return Me.extraChargeAmountField
			End Get
			Set
				Me.extraChargeAmountField = value
				Me.RaisePropertyChanged("ExtraChargeAmount")
			End Set
		End Property
		
		<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=12)>  _
		Public Property TotalAmount() As System.Nullable(Of Double)
			Get
				Return Me.totalAmountField
			End Get
			Set
				Me.totalAmountField = value
				Me.RaisePropertyChanged("TotalAmount")
			End Set
		End Property
		
		<System.Xml.Serialization.XmlElementAttribute(Order:=13)>  _
		Public Property ExportedFileNo() As String
			Get
				Return Me.exportedFileNoField
			End Get
			Set
				Me.exportedFileNoField = value
				Me.RaisePropertyChanged("ExportedFileNo")
			End Set
		End Property
		
		''' <summary>
		''' This property has the highest Order in the type, 14, so it is the last element of each
		''' S_BPPPaymentMethod in the XML.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=14)>  _
		Public Property UploadDateTime() As System.Nullable(Of Date)
			Get
				Return Me.uploadDateTimeField
			End Get
			Set
				Me.uploadDateTimeField = value
				Me.RaisePropertyChanged("UploadDateTime")
			End Set
		End Property
	End Class
	
	''' <summary>
	''' BPPList wraps an array of BPPData for transport. Unlike the entity classes, it derives
	''' straight from Object and declares its own PropertyChanged event and raiser, so it can notify
	''' without EntityObject.
	''' </summary>
	<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
	 System.SerializableAttribute(),  _
	 System.Diagnostics.DebuggerStepThroughAttribute(),  _
	 System.ComponentModel.DesignerCategoryAttribute("code"),  _
	 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
	Public Class BPPList
		Inherits Object
		Implements System.ComponentModel.INotifyPropertyChanged
		
		''' <summary>
		''' The setter keeps the caller's array reference as given. Nothing produces no bpp element
		''' at all, an empty array produces an empty bpp element, and reading an empty element back
		''' yields a zero-length array.
		''' </summary>
		Private bppField() As BPPData
		
		<System.Xml.Serialization.XmlArrayAttribute(Order:=0)>  _
		Public Property bpp() As BPPData()
			Get
				Return Me.bppField
			End Get
			Set
				' Only replacing the whole array raises bpp. Changing an element inside the stored
				' array bypasses this setter, so it raises nothing.
				Me.bppField = value
				Me.RaisePropertyChanged("bpp")
			End Set
		End Property
		
		Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
		
		''' <summary>
		''' Protected, so only this class and its subclasses can raise the event. RaiseEvent does
		''' nothing when no handler is attached, so the setters work without subscribers, and the
		''' sender passed is always Me.
		''' </summary>
		Protected Sub RaisePropertyChanged(ByVal propertyName As String)
			RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
		End Sub
	End Class
	
	''' <summary>
	''' POSData groups one transaction as a single header plus five arrays, serialized in Order 0 to
	''' 5. Nothing here checks that each detail's POSNo matches the header's POSNo; the code that
	''' fills the arrays must keep them matched.
	''' </summary>
	<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
	 System.SerializableAttribute(),  _
	 System.Diagnostics.DebuggerStepThroughAttribute(),  _
	 System.ComponentModel.DesignerCategoryAttribute("code"),  _
	 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
	Public Class POSData
		Inherits Object
		Implements System.ComponentModel.INotifyPropertyChanged
		
		''' <summary>
		''' The header is a single S_POS2 element, not an array. When it is Nothing the element is
		''' omitted, and the receiver gets a POSData whose header is Nothing.
		''' </summary>
		Private headerField As S_POS2
		
		Private detailsField() As S_POS2Detail
		
		Private paymentsField() As S_POS2PaymentMethod
		
		Private bomsField() As S_POS2BOM
		
		Private promosField() As S_POS2Promo
		
		Private promoDetailsField() As S_POS2PromoDetail
		
		<System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
		Public Property header() As S_POS2
			Get
				Return Me.headerField
			End Get
			Set
				Me.headerField = value
				Me.RaisePropertyChanged("header")
			End Set
		End Property
		
		''' <summary>
		''' Serialized as a details element that wraps one child per S_POS2Detail. The wrapper takes
		''' the property name, so renaming this property changes the XML the other side must read.
		''' </summary>
		<System.Xml.Serialization.XmlArrayAttribute(Order:=1)>  _
		Public Property details() As S_POS2Detail()
			Get
				Return Me.detailsField
			End Get
			Set
				Me.detailsField = value
				Me.RaisePropertyChanged("details")
			End Set
		End Property
		
		<System.Xml.Serialization.XmlArrayAttribute(Order:=2)>  _
		Public Property payments() As S_POS2PaymentMethod()
			Get
				Return Me.paymentsField
			End Get
			Set
				Me.paymentsField = value
				Me.RaisePropertyChanged("payments")
			End Set
		End Property
		
		<System.Xml.Serialization.XmlArrayAttribute(Order:=3)>  _
		Public Property boms() As S_POS2BOM()
			Get
				Return Me.bomsField
			End Get
			Set
				Me.bomsField = value
				Me.RaisePropertyChanged("boms")
			End Set
		End Property
		
		<System.Xml.Serialization.XmlArrayAttribute(Order:=4)>  _
		Public Property promos() As S_POS2Promo()
			Get
				Return Me.promosField
			End Get
			Set
				Me.promosField = value
				Me.RaisePropertyChanged("promos")
			End Set
		End Property
		
		''' <summary>
		''' promoDetails is last in Order, 5. Renumbering any of these Orders changes the element
		''' sequence the receiving side expects.
		''' </summary>
		<System.Xml.Serialization.XmlArrayAttribute(Order:=5)>  _
		Public Property promoDetails() As S_POS2PromoDetail()
			Get
				Return Me.promoDetailsField
			End Get
			Set
				Me.promoDetailsField = value
				Me.RaisePropertyChanged("promoDetails")
			End Set
		End Property
		
		''' <summary>
		''' Each class has its own PropertyChanged event. Handlers attached to a POSData are
		''' therefore not told when a property of its header or of an array element changes; only
		''' reassigning one of its six properties reaches them.
		''' </summary>
		Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
		
		Protected Sub RaisePropertyChanged(ByVal propertyName As String)
			RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
		End Sub
	End Class
	
	<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
	 System.SerializableAttribute(),  _
	 System.Diagnostics.DebuggerStepThroughAttribute(),  _
	 System.ComponentModel.DesignerCategoryAttribute("code"),  _
	 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
	Partial Public Class S_POS2
		Inherits EntityObject
		
		''' <summary>
		''' S_POS2Detail also carries a POSNo field, and that is the only link in this code between
		''' a header and its line rows.
		''' </summary>
		Private pOSNoField As String
		
		Private stsField As String
		
		Private branchIdField As String
		
		Private pOSDateField As System.Nullable(Of Date)
		
		Private pOSDateTimeField As System.Nullable(Of Date)
		
		Private cashierIDField As String
		
		Private shiftIDField As String
		
		Private userIDField As String
		
		Private groupMemberIDField As String
		
		Private groupMemberNameField As String
		
		Private memberIDField As String
		
		Private memberNameField As String
		
		Private remarkField As String
		
		''' <summary>
		''' Rate and amount pairs such as ServiceChargeRate with ServiceChargeAmount, and PB1Rate
		''' with PB1Amount, are independent fields. Setting a rate does not update its amount,
		''' TotalTransaction or TotalStruct.
		''' </summary>
		Private totalDiscountAmountField As System.Nullable(Of Double)
		
		Private totalTaxAmountField As System.Nullable(Of Double)
		
		Private totalTransactionField As System.Nullable(Of Double)
		
		Private serviceChargeRateField As System.Nullable(Of Double)
		
		Private serviceChargeAmountField As System.Nullable(Of Double)
		
		Private pB1RateField As System.Nullable(Of Double)
		
		Private pB1AmountField As System.Nullable(Of Double)
		
		Private totalStructField As System.Nullable(Of Double)
		
		Private extraChargeField As System.Nullable(Of Double)
		
		''' <summary>
		''' Payment and Change are stored as given. For example, Payment 50000 with Change 0 is
		''' accepted even when the totals say otherwise, because nothing here compares them.
		''' </summary>
		Private paymentField As System.Nullable(Of Double)
		
		Private changeField As System.Nullable(Of Double)
		
		''' <summary>
		''' Nullable here, while S_POS2Detail.TransactionCount is a plain Integer. The header can
		''' therefore send nil, but each detail always sends a number, 0 by default.
		''' </summary>
		Private transactionCountField As System.Nullable(Of Integer)
		
		Private exportedFileNoField As String
		
		Private uploadDateTimeField As System.Nullable(Of Date)
		
		Private couponNoField As String
		
		Private couponGroupIDField As String
		
		''' <summary>
		''' Ignore is a plain Integer, so it is always serialized and reads 0 when never set; no
		''' code in this type acts on its value.
		''' </summary>
		Private ignoreField As Integer
		
		''' <summary>
		''' Orders run from 0 to 29 in this type. A new member needs its own Order, placed where its
		''' element should appear in the sequence.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
		Public Property POSNo() As String
			Get
				Return Me.pOSNoField
			End Get
			Set
				Me.pOSNoField = value
				Me.RaisePropertyChanged("POSNo")
			End Set
		End Property
		
		<System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
		Public Property Sts() As String
			Get
				Return Me.stsField
			End Get
			Set
				Me.stsField = value
				Me.RaisePropertyChanged("Sts")
			End Set
		End Property
		
		<System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
		Public Property BranchId() As String
			Get
				Return Me.branchIdField
			End Get
			Set
				Me.branchIdField = value
				Me.RaisePropertyChanged("BranchId")
			End Set
		End Property
		
		''' <summary>
		''' POSDate and POSDateTime are separate nullable values. Neither is derived from the other
		''' here, so either may be nil while the other is set.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=3)>  _
		Public Property POSDate() As System.Nullable(Of Date)
			Get
				Return Me.pOSDateField
			End Get
			Set
				Me.pOSDateField = value
				Me.RaisePropertyChanged("POSDate")
			End Set
		End Property
		
		<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=4)>  _
		Public Property POSDateTime() As System.Nullable(Of Date)
			Get
				Return Me.pOSDateTimeField
			End Get
			Set
				Me.pOSDateTimeField = value
				Me.RaisePropertyChanged("POSDateTime")
			End Set
		End Property
		
		<System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
		Public Property CashierID() As String
			Get
				Return Me.cashierIDField
			End Get
			Set
				Me.cashierIDField = value
				Me.RaisePropertyChanged("CashierID")
			End Set
		End Property
		
		<System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
		Public Property ShiftID() As String
			Get
				Return Me.shiftIDField
			End Get
			Set
				Me.shiftIDField = value
				Me.RaisePropertyChanged("ShiftID")
			End Set
		End Property
		
		<System.Xml.Serialization.XmlElementAttribute(Order:=7)>  _
		Public Property UserID() As String
			Get
				Return Me.userIDField
			End Get
			Set
				Me.userIDField = value
				Me.RaisePropertyChanged("UserID")
			End Set
		End Property
		
		<System.Xml.Serialization.XmlElementAttribute(Order:=8)>  _
		Public Property GroupMemberID() As String
			Get
				Return Me.groupMemberIDField
			End Get
			Set
				Me.groupMemberIDField = value
				Me.RaisePropertyChanged("GroupMemberID")
			End Set
		End Property
		
		<System.Xml.Serialization.XmlElementAttribute(Order:=9)>  _
		Public Property GroupMemberName() As String
			Get
				Return Me.groupMemberNameField
			End Get
			Set
				Me.groupMemberNameField = value
				Me.RaisePropertyChanged("GroupMemberName")
			End Set
		End Property
		
		<System.Xml.Serialization.XmlElementAttribute(Order:=10)>  _
		Public Property MemberID() As String
			Get
				Return Me.memberIDField
			End Get
			Set
				Me.memberIDField = value
				Me.RaisePropertyChanged("MemberID")
			End Set
		End Property
		
		<System.Xml.Serialization.XmlElementAttribute(Order:=11)>  _
		Public Property MemberName() As String
			Get
				Return Me.memberNameField
			End Get
			Set
				Me.memberNameField = value
				Me.RaisePropertyChanged("MemberName")
			End Set
		End Property
		
		<System.Xml.Serialization.XmlElementAttribute(Order:=12)>  _
		Public Property Remark() As String
			Get
				Return Me.remarkField
			End Get
			Set
				Me.remarkField = value
				Me.RaisePropertyChanged("Remark")
			End Set
		End Property
		
		<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=13)>  _
		Public Property TotalDiscountAmount() As System.Nullable(Of Double)
			Get
				Return Me.totalDiscountAmountField
			End Get
			Set
				Me.totalDiscountAmountField = value
				Me.RaisePropertyChanged("TotalDiscountAmount")
			End Set
		End Property
		
		<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=14)>  _
		Public Property TotalTaxAmount() As System.Nullable(Of Double)
			Get
				Return Me.totalTaxAmountField
			End Get
			Set
				Me.totalTaxAmountField = value
				Me.RaisePropertyChanged("TotalTaxAmount")
			End Set
		End Property
		
		<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=15)>  _
		Public Property TotalTransaction() As System.Nullable(Of Double)
			Get
				Return Me.totalTransactionField
			End Get
			Set
				Me.totalTransactionField = value
				Me.RaisePropertyChanged("TotalTransaction")
			End Set
		End Property
		
		<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=16)>  _
		Public Property ServiceChargeRate() As System.Nullable(Of Double)
			Get
				Return Me.serviceChargeRateField
			End Get
			Set
				Me.serviceChargeRateField = value
				Me.RaisePropertyChanged("ServiceChargeRate")
			End Set
		End Property
		
		<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=17)>  _
		Public Property ServiceChargeAmount() As System.Nullable(Of Double)
			Get
				Return Me.serviceChargeAmountField
			End Get
			Set
				Me.serviceChargeAmountField = value
				Me.RaisePropertyChanged("ServiceChargeAmount")
			End Set
		End Property
		
		<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=18)>  _
		Public Property PB1Rate() As System.Nullable(Of Double)
			Get
				Return Me.pB1RateField
			End Get
			Set
				Me.pB1RateField = value
				Me.RaisePropertyChanged("PB1Rate")
			End Set
		End Property
		
		<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=19)>  _
		Public Property PB1Amount() As System.Nullable(Of Double)
			Get
				Return Me.pB1AmountField
			End Get
			Set
				Me.pB1AmountField = value
				Me.RaisePropertyChanged("PB1Amount")
			End Set
		End Property
		
		<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=20)>  _
		Public Property TotalStruct() As System.Nullable(Of Double)
			Get
				Return Me.totalStructField
			End Get
			Set
				Me.totalStructField = value
				Me.RaisePropertyChanged("TotalStruct")
			End Set
		End Property
		
		<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=21)>  _
		Public Property ExtraCharge() As System.Nullable(Of Double)
			Get
				Return Me.extraChargeField
			End Get
			Set
				Me.extraChargeField = value
				Me.RaisePropertyChanged("ExtraCharge")
			End Set
		End Property
		
		<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=22)>  _
		Public Property Payment() As System.Nullable(Of Double)
			Get
				Return Me.paymentField
			End Get
			Set
				Me.paymentField = value
				Me.RaisePropertyChanged("Payment")
			End Set
		End Property
		
		<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=23)>  _
		Public Property Change() As System.Nullable(Of Double)
			Get
				Return Me.changeField
			End Get
			Set
				Me.changeField = value
				Me.RaisePropertyChanged("Change")
			End Set
		End Property
		
		''' <summary>
		''' The IsNullable attribute matches the Nullable(Of Integer) type, so an unset count is
		''' written as xsi:nil rather than as 0.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=24)>  _
		Public Property TransactionCount() As System.Nullable(Of Integer)
			Get
				Return Me.transactionCountField
			End Get
			Set
				Me.transactionCountField = value
				Me.RaisePropertyChanged("TransactionCount")
			End Set
		End Property
		
		<System.Xml.Serialization.XmlElementAttribute(Order:=25)>  _
		Public Property ExportedFileNo() As String
			Get
				Return Me.exportedFileNoField
			End Get
			Set
				Me.exportedFileNoField = value
				Me.RaisePropertyChanged("ExportedFileNo")
			End Set
		End Property
		
		<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=26)>  _
		Public Property UploadDateTime() As System.Nullable(Of Date)
			Get
				Return Me.uploadDateTimeField
			End Get
			Set
				Me.uploadDateTimeField = value
				Me.RaisePropertyChanged("UploadDateTime")
			End Set
		End Property
		
		<System.Xml.Serialization.XmlElementAttribute(Order:=27)>  _
		Public Property CouponNo() As String
			Get
				Return Me.couponNoField
			End Get
			Set
				Me.couponNoField = value
				Me.RaisePropertyChanged("CouponNo")
			End Set
		End Property
		
		<System.Xml.Serialization.XmlElementAttribute(Order:=28)>  _
		Public Property CouponGroupID() As String
			Get
				Return Me.couponGroupIDField
			End Get
			Set
				Me.couponGroupIDField = value
				Me.RaisePropertyChanged("CouponGroupID")
			End Set
		End Property
		
		''' <summary>
		''' Without IsNullable, and being a value type, Ignore is written on every header, even when
		''' it is 0.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute(Order:=29)>  _
		Public Property Ignore() As Integer
			Get
				Return Me.ignoreField
			End Get
			Set
				Me.ignoreField = value
				Me.RaisePropertyChanged("Ignore")
			End Set
		End Property
	End Class
	
	<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
	 System.SerializableAttribute(),  _
	 System.Diagnostics.DebuggerStepThroughAttribute(),  _
	 System.ComponentModel.DesignerCategoryAttribute("code"),  _
	 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
	Partial Public Class S_POS2Detail
		Inherits EntityObject
		
		''' <summary>
		''' The line rows of a transaction start here. ID is a plain Integer and so always
		''' serialized, as 0 until assigned.
		''' </summary>
		Private idField As Integer
		
		Private pOSNoField As String
		
		Private pOSDateField As System.Nullable(Of Date)
		
		Private itemIDField As String
		
		Private itemNameField As String
		
		Private uOMField As String
		
		''' <summary>
		''' Qty, Price, TaxRate, TaxAmount, Subtotal and Discount are independent fields. For
		''' example, Qty 2 with Price 5000 does not make Subtotal 10000 here; Subtotal keeps
		''' whatever value was last assigned.
		''' </summary>
		Private qtyField As System.Nullable(Of Double)
		
		Private cOGSField As System.Nullable(Of Double)
		
		Private priceField As System.Nullable(Of Double)
		
		Private taxRateField As System.Nullable(Of Double)
		
		Private taxAmountField As System.Nullable(Of Double)
		
		Private subtotalField As System.Nullable(Of Double)
		
		Private discountField As System.Nullable(Of Double)
		
		Private exportedFileNoField As String
		
		Private uploadDateTimeField As System.Nullable(Of Date)
		
		''' <summary>
		''' A plain Integer, unlike the nullable count on S_POS2. Every detail therefore serializes
		''' a value, and a header count of nil cannot be mirrored here.
		''' </summary>
		Private transactionCountField As Integer
		
		''' <summary>
		''' ExportedPOSNo is held apart from POSNo. Both are plain strings set independently, and
		''' neither is copied from the other in this code.
		''' </summary>
		Private exportedPOSNoField As String
		
		<System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
		Public Property ID() As Integer
			Get
				Return Me.idField
			End Get
			Set
				Me.idField = value
				Me.RaisePropertyChanged("ID")
			End Set
		End Property
		
		<System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
		Public Property POSNo() As String
			Get
				Return Me.pOSNoField
			End Get
			Set
				Me.pOSNoField = value
				Me.RaisePropertyChanged("POSNo")
			End Set
		End Property
		
		<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=2)>  _
		Public Property POSDate() As System.Nullable(Of Date)
			Get
				Return Me.pOSDateField
			End Get
			Set
				Me.pOSDateField = value
				Me.RaisePropertyChanged("POSDate")
			End Set
		End Property
		
		<System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
		Public Property ItemID() As String
			Get
				Return Me.itemIDField
			End Get
			Set
				Me.itemIDField = value
				Me.RaisePropertyChanged("ItemID")
			End Set
		End Property
		
		<System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
		Public Property ItemName() As String
			Get
				Return Me.itemNameField
			End Get
			Set
				Me.itemNameField = value
				Me.RaisePropertyChanged("ItemName")
			End Set
		End Property
		
		<System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
		Public Property UOM() As String
			Get
				Return Me.uOMField
			End Get
			Set
				Me.uOMField = value
				Me.RaisePropertyChanged("UOM")
			End Set
		End Property
		
		<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=6)>  _
		Public Property Qty() As System.Nullable(Of Double)
			Get
				Return Me.qtyField
			End Get
			Set
				Me.qtyField = value
				Me.RaisePropertyChanged("Qty")
			End Set
		End Property
		
		<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=7)>  _
		Public Property COGS() As System.Nullable(Of Double)
			Get
				Return Me.cOGSField
			End Get
			Set
				Me.cOGSField = value
				Me.RaisePropertyChanged("COGS")
			End Set
		End Property
		
		<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=8)>  _
		Public Property Price() As System.Nullable(Of Double)
			Get
				Return Me.priceField
			End Get
			Set
				Me.priceField = value
				Me.RaisePropertyChanged("Price")
			End Set
		End Property
		
		<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=9)>  _
		Public Property TaxRate() As System.Nullable(Of Double)
			Get
				Return Me.taxRateField
			End Get
			Set
				Me.taxRateField = value
				Me.RaisePropertyChanged("TaxRate")
			End Set
		End Property
		
		<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=10)>  _
		Public Property TaxAmount() As System.Nullable(Of Double)
			Get
				Return Me.taxAmountField
			End Get
			Set
				Me.taxAmountField = value
				Me.RaisePropertyChanged("TaxAmount")
			End Set
		End Property
		
		<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=11)>  _
		Public Property Subtotal() As System.Nullable(Of Double)
			Get
				Return Me.subtotalField
			End Get
			Set
				Me.subtotalField = value
				Me.RaisePropertyChanged("Subtotal")
			End Set
		End Property
		
		<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=12)>  _
		Public Property Discount() As System.Nullable(Of Double)
			Get
				Return Me.discountField
			End Get
			Set
				Me.discountField = value
				Me.RaisePropertyChanged("Discount")
			End Set
		End Property
		
		<System.Xml.Serialization.XmlElementAttribute(Order:=13)>  _
		Public Property ExportedFileNo() As String
			Get
				Return Me.exportedFileNoField
			End Get
			Set
				Me.exportedFileNoField = value
				Me.RaisePropertyChanged("ExportedFileNo")
			End Set
		End Property
		
		<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=14)>  _
		Public Property UploadDateTime() As System.Nullable(Of Date)
			Get
				Return Me.uploadDateTimeField
			End Get
			Set
				Me.uploadDateTimeField = value
				Me.RaisePropertyChanged("UploadDateTime")
			End Set
		End Property
		
		''' <summary>
		''' TransactionCount carries no IsNullable because an Integer can never be Nothing.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute(Order:=15)>  _
		Public Property TransactionCount() As Integer
			Get
				Return Me.transactionCountField
			End Get
			Set
				Me.transactionCountField = value
				Me.RaisePropertyChanged("TransactionCount")
			End Set
		End Property
		
		''' <summary>
		''' ExportedPOSNo has the highest Order in this type, 16, so it is the final element of each
		''' detail row in the XML.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute(Order:=16)>  _
		Public Property ExportedPOSNo() As String
			Get
				Return Me.exportedPOSNoField
			End Get
			Set
				Me.exportedPOSNoField = value
				Me.RaisePropertyChanged("ExportedPOSNo")
			End Set
		End Property
	End Class
	
End Namespace
