' Defines XML-serializable data classes for point-of-sale exchange records: payment-method lines,
' BOM lines, promotion headers, promotion detail lines and shift totals, plus two wrapper classes
' that carry arrays of POSData and T_Shift. Each record class keeps one private backing field per
' property, and every setter stores the value first and then reports the property name through
' RaisePropertyChanged. The record classes take that method from EntityObject, while POSList and
' ShiftList declare their own. Every property carries an explicit XmlElement or XmlArray Order, so
' the serialized element sequence is fixed by those numbers rather than by declaration order.
Namespace ServiceImEx
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Partial Public Class S_POS2PaymentMethod
        Inherits EntityObject
        
        ''' <summary>
        ''' Payment-method record for one POS transaction, keyed by ID and POSNo. The class holds no
        ''' logic beyond storage and change notification, so any rule linking its amounts must be
        ''' enforced by the caller. idField is a plain Integer: a new instance holds 0 until ID is
        ''' assigned, and that 0 is serialized like any other value.
        ''' </summary>
        Private idField As Integer
        
        Private pOSNoField As String
        
        ''' <summary>
        ''' Nullable(Of Date) lets a record carry no POS date at all. HasValue is False until a date
        ''' is assigned, which differs from holding the default Date value.
        ''' </summary>
        Private pOSDateField As System.Nullable(Of Date)
        
        Private paymentMethodField As String
        
        Private refNoField As String
        
        Private eDCIdField As String
        
        Private cardNoField As String
        
        Private cardTypeField As String
        
        Private verifyNoField As String
        
        ''' <summary>
        ''' Amount, ExtraChargeRate, ExtraChargeAmount and TotalAmount are stored independently and
        ''' nothing here derives one from the others. Setting Amount to 100 and ExtraChargeRate to 2
        ''' leaves ExtraChargeAmount and TotalAmount unchanged at whatever they held before, Nothing
        ''' on a new instance.
        ''' </summary>
        Private amountField As System.Nullable(Of Double)
        
        Private extraChargeRateField As System.Nullable(Of Double)
        
        Private extraChargeAmountField As System.Nullable(Of Double)
        
        Private totalAmountField As System.Nullable(Of Double)
        
        Private exportedFileNoField As String
        
        Private uploadDateTimeField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' Unlike the nullable fields, transactionCountField cannot be empty. It starts at 0 and is
        ''' always written to XML, so a reader cannot tell "not set" apart from a count of zero.
        ''' </summary>
        Private transactionCountField As Integer
        
        Private exportedPOSNoField As String
        
        ''' <summary>
        ''' Order:=0 places ID first in the element sequence. XmlSerializer requires that once any
        ''' member of a type uses Order, every serialized member does, so a property added to this
        ''' class needs an Order of its own. Renumbering changes the element order on the wire.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property ID() As Integer
            Get
                Return Me.idField
            End Get
            Set
                ' The field is assigned before the notification, so a PropertyChanged handler that
                ' reads ID back already sees the new value. No equality check is made, so
                ' assigning the same number again still raises the notification.
                Me.idField = value
                Me.RaisePropertyChanged("ID")
            End Set
        End Property
        
        ''' <summary>
        ''' A String property without IsNullable: when POSNo is Nothing, XmlSerializer leaves the
        ''' element out entirely instead of writing an empty or nil element.
        ''' </summary>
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
        
        ''' <summary>
        ''' IsNullable:=true makes XmlSerializer write an element marked xsi:nil="true" when POSDate
        ''' is Nothing. The element is kept, unlike a Nothing String such as POSNo, which is
        ''' omitted. On reading, a nil element comes back as Nothing.
        ''' </summary>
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
        Public Property PaymentMethod() As String
            Get
                Return Me.paymentMethodField
            End Get
            Set
                ' The value is stored as given with no trimming or validation, so Nothing, an
                ' empty string or any free text is accepted.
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
        ''' Amount is a Double, so fractional currency values are binary approximations. For
        ''' example, 0.1 + 0.2 summed by a caller is not exactly 0.3, and callers comparing totals
        ''' should allow for rounding.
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
        
        ''' <summary>
        ''' ExtraChargeRate sits at Order 10, between Amount and ExtraChargeAmount. Its unit
        ''' (fraction or percentage) is not fixed by this class, so callers must agree on it.
        ''' </summary>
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
        
        ''' <summary>
        ''' ExportedFileNo, UploadDateTime and TransactionCount recur on every record class in this
        ''' namespace, but each class gives them its own Order numbers. Here they are 13, 14 and 15.
        ''' </summary>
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
        ''' TransactionCount is a non-nullable Integer here and in S_POS2BOM and S_POS2Promo, but a
        ''' Nullable(Of Integer) in S_POS2PromoDetail and T_Shift. Code copying the count between
        ''' these types must handle Nothing on the nullable side.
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
        ''' ExportedPOSNo has the highest Order (16), so it is the last element written for this
        ''' type. S_POS2Promo and S_POS2PromoDetail have no such property.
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
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Partial Public Class S_POS2BOM
        Inherits EntityObject
        
        ''' <summary>
        ''' Bill-of-materials line for a POS transaction, with the same ID, POSNo and POSDate header
        ''' as the payment record, followed by item, quantity and unit data. idField defaults to 0
        ''' and is always serialized.
        ''' </summary>
        Private idField As Integer
        
        Private pOSNoField As String
        
        Private pOSDateField As System.Nullable(Of Date)
        
        Private itemIDField As String
        
        ''' <summary>
        ''' The item is identified twice: itemIDField plus itemIDSourceField and
        ''' itemNameSourceField. Nothing here keeps them consistent, so setting ItemID does not
        ''' update the source pair.
        ''' </summary>
        Private itemIDSourceField As String
        
        Private itemNameSourceField As String
        
        ''' <summary>
        ''' BaseQty and Qty are separate nullable Doubles with no conversion between them, and UOM
        ''' is a free string. A line may carry Qty 2 with BaseQty Nothing, and both values are
        ''' serialized exactly as set.
        ''' </summary>
        Private baseQtyField As System.Nullable(Of Double)
        
        Private qtyField As System.Nullable(Of Double)
        
        Private uOMField As String
        
        Private exportedFileNoField As String
        
        Private uploadDateTimeField As System.Nullable(Of Date)
        
        Private transactionCountField As Integer
        
        Private exportedPOSNoField As String
        
        ''' <summary>
        ''' Order numbering restarts at 0 for each type, so ID is again first here. The numbers only
        ''' need to be consistent within S_POS2BOM.
        ''' </summary>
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
        
        ''' <summary>
        ''' A Nothing POSDate is written as a nil element, not omitted, because IsNullable is true.
        ''' </summary>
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
        Public Property ItemIDSource() As String
            Get
                Return Me.itemIDSourceField
            End Get
            Set
                Me.itemIDSourceField = value
                Me.RaisePropertyChanged("ItemIDSource")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
        Public Property ItemNameSource() As String
            Get
                Return Me.itemNameSourceField
            End Get
            Set
                Me.itemNameSourceField = value
                Me.RaisePropertyChanged("ItemNameSource")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=6)>  _
        Public Property BaseQty() As System.Nullable(Of Double)
            Get
                Return Me.baseQtyField
            End Get
            Set
                Me.baseQtyField = value
                Me.RaisePropertyChanged("BaseQty")
            End Set
        End Property
        
        ''' <summary>
        ''' Qty at Order 7 follows BaseQty at Order 6. Swapping the two Order values would swap
        ''' their positions in the XML without any change to the property declarations.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=7)>  _
        Public Property Qty() As System.Nullable(Of Double)
            Get
                Return Me.qtyField
            End Get
            Set
                Me.qtyField = value
                Me.RaisePropertyChanged("Qty")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=8)>  _
        Public Property UOM() As String
            Get
                Return Me.uOMField
            End Get
            Set
                Me.uOMField = value
                Me.RaisePropertyChanged("UOM")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=9)>  _
        Public Property ExportedFileNo() As String
            Get
                Return Me.exportedFileNoField
            End Get
            Set
                Me.exportedFileNoField = value
                Me.RaisePropertyChanged("ExportedFileNo")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=10)>  _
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
        ''' Non-nullable Integer: a BOM line that never had TransactionCount set is sent with 0.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=11)>  _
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
        ''' Order 12 is the last element for S_POS2BOM, matching the role ExportedPOSNo plays at
        ''' Order 16 in S_POS2PaymentMethod.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=12)>  _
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
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Partial Public Class S_POS2Promo
        Inherits EntityObject
        
        ''' <summary>
        ''' Promotion record for a POS transaction, carrying promo number, name and type plus a
        ''' quantity and an amount. It has no ExportedPOSNo, so its highest Order is 10, on
        ''' TransactionCount.
        ''' </summary>
        Private idField As Integer
        
        Private pOSNoField As String
        
        Private pOSDateField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' promoNoField is the same kind of String key that S_POS2PromoDetail carries in its
        ''' PromoNo. Both are stored as given, and neither class checks that the other exists.
        ''' </summary>
        Private promoNoField As String
        
        Private promoNameField As String
        
        Private promoTypeField As String
        
        ''' <summary>
        ''' Qty and Amount are nullable and independent. An Amount of Nothing serializes as a nil
        ''' element, whereas 0 serializes as a real value, so the two mean different things to a
        ''' reader.
        ''' </summary>
        Private qtyField As System.Nullable(Of Double)
        
        Private amountField As System.Nullable(Of Double)
        
        Private exportedFileNoField As String
        
        Private uploadDateTimeField As System.Nullable(Of Date)
        
        Private transactionCountField As Integer
        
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
        
        ''' <summary>
        ''' Nothing in POSNo drops the element from the XML, so a receiver may get a promo record
        ''' with no POS number element at all.
        ''' </summary>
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
        Public Property PromoNo() As String
            Get
                Return Me.promoNoField
            End Get
            Set
                Me.promoNoField = value
                Me.RaisePropertyChanged("PromoNo")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property PromoName() As String
            Get
                Return Me.promoNameField
            End Get
            Set
                Me.promoNameField = value
                Me.RaisePropertyChanged("PromoName")
            End Set
        End Property
        
        ''' <summary>
        ''' PromoType is free text with no enumeration or validation, so any string, including an
        ''' empty one, is stored and serialized unchanged.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
        Public Property PromoType() As String
            Get
                Return Me.promoTypeField
            End Get
            Set
                Me.promoTypeField = value
                Me.RaisePropertyChanged("PromoType")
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
        Public Property Amount() As System.Nullable(Of Double)
            Get
                Return Me.amountField
            End Get
            Set
                Me.amountField = value
                Me.RaisePropertyChanged("Amount")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=8)>  _
        Public Property ExportedFileNo() As String
            Get
                Return Me.exportedFileNoField
            End Get
            Set
                Me.exportedFileNoField = value
                Me.RaisePropertyChanged("ExportedFileNo")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=9)>  _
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
        ''' Integer TransactionCount: always present in the output, 0 when unset.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=10)>  _
        Public Property TransactionCount() As Integer
            Get
                Return Me.transactionCountField
            End Get
            Set
                Me.transactionCountField = value
                Me.RaisePropertyChanged("TransactionCount")
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Partial Public Class S_POS2PromoDetail
        Inherits EntityObject
        
        ''' <summary>
        ''' Per-item promotion detail line. Its first key is IDDetail, a non-nullable Integer
        ''' defaulting to 0, while ID is Nullable(Of Integer) and may be absent. Because of this
        ''' ordering, IDDetail is element 0 and ID is element 1 here, unlike every other record
        ''' class, where ID comes first.
        ''' </summary>
        Private iDDetailField As Integer
        
        ''' <summary>
        ''' A Nullable ID lets a detail line exist without an ID value. With IsNullable:=true on its
        ''' property, an unset ID is written as a nil element rather than 0.
        ''' </summary>
        Private idField As System.Nullable(Of Integer)
        
        Private pOSNoField As String
        
        Private promoNoField As String
        
        Private itemIDField As String
        
        Private itemNameField As String
        
        Private uOMField As String
        
        ''' <summary>
        ''' Qty, DiscRate and Price are independent nullable Doubles. No discounted price is
        ''' computed here, so with Qty 3, Price 10 and DiscRate 5 no line total exists on this
        ''' object.
        ''' </summary>
        Private qtyField As System.Nullable(Of Double)
        
        Private discRateField As System.Nullable(Of Double)
        
        Private priceField As System.Nullable(Of Double)
        
        Private exportedFileNoField As String
        
        Private uploadDateTimeField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' transactionCountField is nullable in this class, so a detail line can report no count at
        ''' all, unlike S_POS2Promo, where the same property is an Integer that reads 0.
        ''' </summary>
        Private transactionCountField As System.Nullable(Of Integer)
        
        ''' <summary>
        ''' IDDetail takes Order 0 so it precedes ID. Any reordering here changes the element
        ''' sequence a receiver expects.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property IDDetail() As Integer
            Get
                Return Me.iDDetailField
            End Get
            Set
                Me.iDDetailField = value
                Me.RaisePropertyChanged("IDDetail")
            End Set
        End Property
        
        ''' <summary>
        ''' On an unset ID, HasValue is False and the XML carries a nil ID element. Assigning 0
        ''' explicitly instead writes a 0 value.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=1)>  _
        Public Property ID() As System.Nullable(Of Integer)
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
                Me.RaisePropertyChanged("ID")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property POSNo() As String
            Get
                Return Me.pOSNoField
            End Get
            Set
                Me.pOSNoField = value
                Me.RaisePropertyChanged("POSNo")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property PromoNo() As String
            Get
                Return Me.promoNoField
            End Get
            Set
                Me.promoNoField = value
                Me.RaisePropertyChanged("PromoNo")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property ItemID() As String
            Get
                Return Me.itemIDField
            End Get
            Set
                Me.itemIDField = value
                Me.RaisePropertyChanged("ItemID")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
        Public Property ItemName() As String
            Get
                Return Me.itemNameField
            End Get
            Set
                Me.itemNameField = value
                Me.RaisePropertyChanged("ItemName")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
        Public Property UOM() As String
            Get
                Return Me.uOMField
            End Get
            Set
                Me.uOMField = value
                Me.RaisePropertyChanged("UOM")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=7)>  _
        Public Property Qty() As System.Nullable(Of Double)
            Get
                Return Me.qtyField
            End Get
            Set
                Me.qtyField = value
                Me.RaisePropertyChanged("Qty")
            End Set
        End Property
        
        ''' <summary>
        ''' DiscRate is stored exactly as assigned. Whether 5 means five percent or a factor is not
        ''' decided in this class.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=8)>  _
        Public Property DiscRate() As System.Nullable(Of Double)
            Get
                Return Me.discRateField
            End Get
            Set
                Me.discRateField = value
                Me.RaisePropertyChanged("DiscRate")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=9)>  _
        Public Property Price() As System.Nullable(Of Double)
            Get
                Return Me.priceField
            End Get
            Set
                Me.priceField = value
                Me.RaisePropertyChanged("Price")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=10)>  _
        Public Property ExportedFileNo() As String
            Get
                Return Me.exportedFileNoField
            End Get
            Set
                Me.exportedFileNoField = value
                Me.RaisePropertyChanged("ExportedFileNo")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=11)>  _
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
        ''' Nullable TransactionCount with IsNullable true: Nothing goes out as a nil element and
        ''' reads back as Nothing rather than 0.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=12)>  _
        Public Property TransactionCount() As System.Nullable(Of Integer)
            Get
                Return Me.transactionCountField
            End Get
            Set
                Me.transactionCountField = value
                Me.RaisePropertyChanged("TransactionCount")
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Container that carries an array of POSData for XML transfer. Unlike the record classes, it
    ''' does not inherit EntityObject, so it implements INotifyPropertyChanged and its raising
    ''' method itself.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class POSList
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' The array is held by reference. Replacing single elements in place does not pass through
        ''' the pos setter and so raises no PropertyChanged; only assigning a whole new array does.
        ''' </summary>
        Private posField() As POSData
        
        ''' <summary>
        ''' The event declaration satisfies INotifyPropertyChanged.PropertyChanged through the
        ''' Implements clause, so binding code that works against the interface receives the same
        ''' notifications.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' XmlArray writes a wrapper element named pos with one child element per array item, named
        ''' after the item type by default. When pos is Nothing, the wrapper element is omitted. An
        ''' empty array writes an empty wrapper element.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=0)>  _
        Public Property pos() As POSData()
            Get
                Return Me.posField
            End Get
            Set
                ' The new array is stored before the event fires, so handlers reading pos see the
                ' replacement.
                Me.posField = value
                ' The name passed must match the property name exactly, including the lowercase
                ' "pos", or consumers that match on PropertyName will not refresh.
                Me.RaisePropertyChanged("pos")
            End Set
        End Property
        
        ''' <summary>
        ''' Protected, so only this class or a derived class can raise the event. RaiseEvent in
        ''' Visual Basic does nothing when there are no subscribers, so no null check is needed
        ''' before calling it.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' Me is passed as sender and a new PropertyChangedEventArgs is created on every call,
            ' even when the same name is raised repeatedly.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Container for an array of T_Shift records, built the same way as POSList: its own event, its
    ''' own Protected raiser, and a single array property serialized as an XmlArray.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class ShiftList
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Holds the array reference only. Edits to individual T_Shift items do not notify through
        ''' ShiftList; each T_Shift raises its own change notifications through its setters.
        ''' </summary>
        Private shiftField() As T_Shift
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' The wrapper element is named shift, with one child per T_Shift. A Nothing array leaves
        ''' the wrapper out, while a zero-length array writes it empty.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=0)>  _
        Public Property shift() As T_Shift()
            Get
                Return Me.shiftField
            End Get
            Set
                Me.shiftField = value
                ' The lowercase "shift" literal must stay in step with the property name if either
                ' is renamed.
                Me.RaisePropertyChanged("shift")
            End Set
        End Property
        
        ''' <summary>
        ''' The same pattern as in POSList: with no handlers attached, RaiseEvent is a no-op, so
        ''' setting shift on a fresh instance has no side effect beyond the assignment.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Partial Public Class T_Shift
        Inherits EntityObject
        
        ''' <summary>
        ''' Shift summary record for a branch, identified by BranchID, ShiftDate and ShiftID,
        ''' followed by shift times, closing details and a set of nullable totals. branchIDField is
        ''' a String and is omitted from the XML when Nothing.
        ''' </summary>
        Private branchIDField As String
        
        ''' <summary>
        ''' ShiftDate is the only non-nullable Date in this namespace. A shift created without one
        ''' holds the default Date value and still serializes it, so a missing date cannot be told
        ''' apart from that default.
        ''' </summary>
        Private shiftDateField As Date
        
        Private shiftIDField As String
        
        ''' <summary>
        ''' ShiftTimeIn and ShiftTimeOut are nullable and unrelated by any check here, so an open
        ''' shift can carry a TimeIn with TimeOut Nothing, and a TimeOut earlier than TimeIn is
        ''' accepted as given.
        ''' </summary>
        Private shiftTimeInField As System.Nullable(Of Date)
        
        Private shiftTimeOutField As System.Nullable(Of Date)
        
        Private closingByField As String
        
        Private closingDateField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' The Total fields are independent nullable Doubles. None is recalculated from another, so
        ''' setting TotalPayment does not change TotalChange, and each must be assigned by the
        ''' caller.
        ''' </summary>
        Private totalTransactionField As System.Nullable(Of Double)
        
        Private totalDiscAmountField As System.Nullable(Of Double)
        
        Private totalTaxAmountField As System.Nullable(Of Double)
        
        Private totalServiceChargeField As System.Nullable(Of Double)
        
        Private totalPB1Field As System.Nullable(Of Double)
        
        Private totalStructField As System.Nullable(Of Double)
        
        Private totalExtraChargeField As System.Nullable(Of Double)
        
        Private totalPaymentField As System.Nullable(Of Double)
        
        Private totalChangeField As System.Nullable(Of Double)
        
        Private exportedFileNoField As String
        
        Private uploadDateTimeField As System.Nullable(Of Date)
        
        Private transactionCountField As System.Nullable(Of Integer)
        
        ''' <summary>
        ''' BranchID takes Order 0 and ShiftDate Order 1, so the identifying values lead the XML for
        ''' each shift, ahead of times, closing data and totals.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property BranchID() As String
            Get
                Return Me.branchIDField
            End Get
            Set
                Me.branchIDField = value
                Me.RaisePropertyChanged("BranchID")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property ShiftDate() As Date
            Get
                Return Me.shiftDateField
            End Get
            Set
                ' Because ShiftDate is a Date value type, assigning it always stores a value.
                ' There is no Nothing state to clear it back to.
                Me.shiftDateField = value
                Me.RaisePropertyChanged("ShiftDate")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property ShiftID() As String
            Get
                Return Me.shiftIDField
            End Get
            Set
                Me.shiftIDField = value
                Me.RaisePropertyChanged("ShiftID")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=3)>  _
        Public Property ShiftTimeIn() As System.Nullable(Of Date)
            Get
                Return Me.shiftTimeInField
            End Get
            Set
                Me.shiftTimeInField = value
                Me.RaisePropertyChanged("ShiftTimeIn")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=4)>  _
        Public Property ShiftTimeOut() As System.Nullable(Of Date)
            Get
                Return Me.shiftTimeOutField
            End Get
            Set
                Me.shiftTimeOutField = value
                Me.RaisePropertyChanged("ShiftTimeOut")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
        Public Property ClosingBy() As String
            Get
                Return Me.closingByField
            End Get
            Set
                Me.closingByField = value
                Me.RaisePropertyChanged("ClosingBy")
            End Set
        End Property
        
        ''' <summary>
        ''' ClosingDate is nullable with IsNullable true, so an unclosed shift sends a nil
        ''' ClosingDate element next to a ClosingBy element that is omitted when Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=6)>  _
        Public Property ClosingDate() As System.Nullable(Of Date)
            Get
                Return Me.closingDateField
            End Get
            Set
                Me.closingDateField = value
                Me.RaisePropertyChanged("ClosingDate")
            End Set
        End Property
        
        ''' <summary>
        ''' TotalTransaction is declared Double even though it is a total of the same kind the
        ''' record classes count with Integer, so fractional values are accepted here.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=7)>  _
        Public Property TotalTransaction() As System.Nullable(Of Double)
            Get
                Return Me.totalTransactionField
            End Get
            Set
                Me.totalTransactionField = value
                Me.RaisePropertyChanged("TotalTransaction")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=8)>  _
        Public Property TotalDiscAmount() As System.Nullable(Of Double)
            Get
                Return Me.totalDiscAmountField
            End Get
            Set
                Me.totalDiscAmountField = value
                Me.RaisePropertyChanged("TotalDiscAmount")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=9)>  _
        Public Property TotalTaxAmount() As System.Nullable(Of Double)
            Get
                Return Me.totalTaxAmountField
            End Get
            Set
                Me.totalTaxAmountField = value
                Me.RaisePropertyChanged("TotalTaxAmount")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=10)>  _
        Public Property TotalServiceCharge() As System.Nullable(Of Double)
            Get
                Return Me.totalServiceChargeField
            End Get
            Set
                Me.totalServiceChargeField = value
                Me.RaisePropertyChanged("TotalServiceCharge")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=11)>  _
        Public Property TotalPB1() As System.Nullable(Of Double)
            Get
                Return Me.totalPB1Field
            End Get
            Set
                Me.totalPB1Field = value
                Me.RaisePropertyChanged("TotalPB1")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=12)>  _
        Public Property TotalStruct() As System.Nullable(Of Double)
            Get
                Return Me.totalStructField
            End Get
            Set
                Me.totalStructField = value
                Me.RaisePropertyChanged("TotalStruct")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=13)>  _
        Public Property TotalExtraCharge() As System.Nullable(Of Double)
            Get
                Return Me.totalExtraChargeField
            End Get
            Set
                Me.totalExtraChargeField = value
                Me.RaisePropertyChanged("TotalExtraCharge")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=14)>  _
        Public Property TotalPayment() As System.Nullable(Of Double)
            Get
                Return Me.totalPaymentField
            End Get
            Set
                Me.totalPaymentField = value
                Me.RaisePropertyChanged("TotalPayment")
            End Set
        End Property
        
        ''' <summary>
        ''' TotalChange at Order 15 follows TotalPayment. A Nothing value still produces a nil
        ''' element, so receivers see every total element even when it has no value.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=15)>  _
        Public Property TotalChange() As System.Nullable(Of Double)
            Get
                Return Me.totalChangeField
            End Get
            Set
                Me.totalChangeField = value
                Me.RaisePropertyChanged("TotalChange")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=16)>  _
        Public Property ExportedFileNo() As String
            Get
                Return Me.exportedFileNoField
            End Get
            Set
                Me.exportedFileNoField = value
                Me.RaisePropertyChanged("ExportedFileNo")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=17)>  _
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
        ''' TransactionCount here is Nullable(Of Integer) at Order 18, the last element of T_Shift.
        ''' Nothing is written as nil rather than 0, unlike the Integer counts on
        ''' S_POS2PaymentMethod, S_POS2BOM and S_POS2Promo.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=18)>  _
        Public Property TransactionCount() As System.Nullable(Of Integer)
            Get
                Return Me.transactionCountField
            End Get
            Set
                Me.transactionCountField = value
                Me.RaisePropertyChanged("TransactionCount")
            End Set
        End Property
    End Class
    
End Namespace
