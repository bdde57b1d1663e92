' Defines the XML data shapes exchanged with a service for work-order production records and BPP
' records. Each type is a mutable set of properties that XmlSerializer reads and writes.
' WOProductionList wraps an array of WOProductionData, and each WOProductionData pairs one
' vWOProduction header with an array of vWOProductionDetail lines; BPPData pairs one S_BPP header
' with S_BPPDetail lines and S_BPPPaymentMethod entries, and ProductionList wraps ProductionData
' items. Every property setter stores the value and then raises PropertyChanged with that
' property's name: the container classes declare the event themselves, while the entity classes
' call RaisePropertyChanged inherited from EntityObject. The Order values fix the element sequence
' on the wire.
Imports System.ComponentModel
Imports System.Xml.Serialization

Namespace ServiceImEx

    ''' <summary>
    ''' ProductionList is the outer envelope for a batch of ProductionData items. Its XmlType
    ''' namespace must match the one the service uses, because XmlSerializer matches elements by
    ''' both name and namespace, so changing it stops incoming elements from matching.
    ''' DebuggerStepThrough makes the debugger step over these accessors, and
    ''' DesignerCategory("code") keeps Visual Studio from opening the class in a designer.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class ProductionList
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged

        ''' <summary>
        ''' The getter returns this same array object, so a caller that changes an element changes
        ''' this instance's contents without any PropertyChanged being raised.
        ''' </summary>
        Private productionField() As ProductionData

        ''' <summary>
        ''' XmlArray with no name writes a wrapper element named "production", lowercase because XML
        ''' names are case-sensitive, with one child per item named after the item type; a Nothing
        ''' array writes no wrapper at all. Order:=0 is present because once any member of a type
        ''' uses Order, XmlSerializer requires it on every serialized member.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=0)>  _
        Public Property production() As ProductionData()
            Get
                Return Me.productionField
            End Get
            Set
                ' The field is assigned before the event fires so that handlers reading the
                ' property back see the new array.
                Me.productionField = value
                ' The event fires on every assignment, even when the same array is assigned again,
                ' since no comparison with the old value is made; the literal must stay equal to
                ' the property name or bindings listening for "production" stop updating.
                Me.RaisePropertyChanged("production")
            End Set
        End Property

        ''' <summary>
        ''' Declared here rather than inherited because the class derives from Object; with no
        ''' handlers attached RaiseEvent does nothing, so setters can run during deserialization
        ''' before anyone subscribes.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        ''' <summary>
        ''' Protected so that a subclass can announce its own property changes through the same
        ''' event; the sender passed is always this instance.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class

    ''' <summary>
    ''' WOProductionData couples one production header with its detail lines, serialized as a header
    ''' element followed by a details wrapper. Nothing here checks that each detail's ProdNo equals
    ''' header.ProdNo, so that consistency is left to the code that fills the object.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class WOProductionData
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged

        Private headerField As vWOProduction

        ''' <summary>
        ''' Like the header, the details array is held by reference; replacing the array raises
        ''' PropertyChanged("details"), but editing one of its lines raises only that line's own
        ''' notification.
        ''' </summary>
        Private detailsField() As vWOProductionDetail

        ''' <summary>
        ''' Order 0 puts the header before the details; a Nothing header is simply omitted because
        ''' IsNullable is not set, so a reader then sees only the details wrapper.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property header() As vWOProduction
            Get
                Return Me.headerField
            End Get
            Set
                Me.headerField = value
                Me.RaisePropertyChanged("header")
            End Set
        End Property

        ''' <summary>
        ''' Written as a "details" wrapper holding vWOProductionDetail elements after the header,
        ''' because of Order:=1; an empty array still yields an empty wrapper, while Nothing yields
        ''' none.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=1)>  _
        Public Property details() As vWOProductionDetail()
            Get
                Return Me.detailsField
            End Get
            Set
                Me.detailsField = value
                Me.RaisePropertyChanged("details")
            End Set
        End Property

        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class

    ''' <summary>
    ''' vWOProduction is the header row of a production record. It declares no event or
    ''' RaisePropertyChanged of its own and relies on the ones inherited from EntityObject. Its
    ''' element sequence runs from ProdNo at Order 0 to ExportedFileNo2 at Order 11, and a new
    ''' property needs its own Order value placed where the receiving side expects it.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class vWOProduction
        Inherits EntityObject

        ''' <summary>
        ''' vWOProductionDetail has a ProdNo of the same type; nothing in this code links a header
        ''' to its lines except equal values.
        ''' </summary>
        Private prodNoField As String

        ''' <summary>
        ''' This is a non-nullable Date, so an unset header still writes a ProdDate element holding
        ''' DateTime.MinValue instead of leaving the element out.
        ''' </summary>
        Private prodDateField As Date

        Private branchIdField As String

        Private branchNameField As String

        Private itemIdField As String

        Private itemNameField As String

        ''' <summary>
        ''' Qty is a plain Double here but nullable on the detail lines, so a header always sends a
        ''' quantity (0 when never set), whereas a detail line can send nil.
        ''' </summary>
        Private qtyField As Double

        Private uOMField As String

        ''' <summary>
        ''' COGS is Nullable(Of Double) on the header but a non-nullable Decimal on
        ''' vWOProductionDetail. Code copying between the two must convert the type and decide what
        ''' a missing header value becomes, since a detail line cannot hold Nothing.
        ''' </summary>
        Private cOGSField As System.Nullable(Of Double)

        Private remarkField As String

        Private exportedFileNoField As String

        ''' <summary>
        ''' ExportedFileNo and ExportedFileNo2 are independent strings; a Nothing in either one
        ''' drops that element from the XML.
        ''' </summary>
        Private exportedFileNo2Field As String

        ''' <summary>
        ''' A property without an ElementName is written under its own name, so renaming a property
        ''' renames its XML element and breaks exchange with a peer that still uses the old name.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property ProdNo() As String
            Get
                Return Me.prodNoField
            End Get
            Set
                Me.prodNoField = value
                Me.RaisePropertyChanged("ProdNo")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property ProdDate() As Date
            Get
                Return Me.prodDateField
            End Get
            Set
                Me.prodDateField = value
                Me.RaisePropertyChanged("ProdDate")
            End Set
        End Property

        ''' <summary>
        ''' BranchId and BranchName are stored separately, and nothing here checks that the name
        ''' belongs to the id; the same holds for ItemId and ItemName below.
        ''' </summary>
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

        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property BranchName() As String
            Get
                Return Me.branchNameField
            End Get
            Set
                Me.branchNameField = value
                Me.RaisePropertyChanged("BranchName")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property ItemId() As String
            Get
                Return Me.itemIdField
            End Get
            Set
                Me.itemIdField = value
                Me.RaisePropertyChanged("ItemId")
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
        Public Property Qty() As Double
            Get
                Return Me.qtyField
            End Get
            Set
                Me.qtyField = value
                Me.RaisePropertyChanged("Qty")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=7)>  _
        Public Property UOM() As String
            Get
                Return Me.uOMField
            End Get
            Set
                Me.uOMField = value
                Me.RaisePropertyChanged("UOM")
            End Set
        End Property

        ''' <summary>
        ''' IsNullable:=true makes a Nothing COGS go out as an element marked xsi:nil="true" instead
        ''' of vanishing. For example, Nothing gives &lt;COGS xsi:nil="true" /&gt;, while 12.5 gives
        ''' &lt;COGS&gt;12.5&lt;/COGS&gt;.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=8)>  _
        Public Property COGS() As System.Nullable(Of Double)
            Get
                Return Me.cOGSField
            End Get
            Set
                Me.cOGSField = value
                Me.RaisePropertyChanged("COGS")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=9)>  _
        Public Property Remark() As String
            Get
                Return Me.remarkField
            End Get
            Set
                Me.remarkField = value
                Me.RaisePropertyChanged("Remark")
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

        <System.Xml.Serialization.XmlElementAttribute(Order:=11)>  _
        Public Property ExportedFileNo2() As String
            Get
                Return Me.exportedFileNo2Field
            End Get
            Set
                Me.exportedFileNo2Field = value
                Me.RaisePropertyChanged("ExportedFileNo2")
            End Set
        End Property
    End Class

    ''' <summary>
    ''' vWOProductionDetail is one detail line of a production record, naming its item through
    ''' ItemIdSource and ItemNameSource. It reaches its header only through WOProductionData.details
    ''' and a matching ProdNo value, and its Order runs from 0 (ProdNo) to 6 (COGS).
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class vWOProductionDetail
        Inherits EntityObject

        Private prodNoField As String

        Private itemIdSourceField As String

        Private itemNameSourceField As String

        Private uOMField As String

        ''' <summary>
        ''' BaseQty and Qty are independent nullable values; nothing here computes one from the
        ''' other, so any relation between them is up to the caller.
        ''' </summary>
        Private baseQtyField As System.Nullable(Of Double)

        Private qtyField As System.Nullable(Of Double)

        ''' <summary>
        ''' This COGS is a Decimal rather than a Double as on the header, and it is not nullable, so
        ''' an unset line still sends &lt;COGS&gt;0&lt;/COGS&gt;.
        ''' </summary>
        Private cOGSField As Decimal

        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property ProdNo() As String
            Get
                Return Me.prodNoField
            End Get
            Set
                Me.prodNoField = value
                Me.RaisePropertyChanged("ProdNo")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property ItemIdSource() As String
            Get
                Return Me.itemIdSourceField
            End Get
            Set
                Me.itemIdSourceField = value
                Me.RaisePropertyChanged("ItemIdSource")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property ItemNameSource() As String
            Get
                Return Me.itemNameSourceField
            End Get
            Set
                Me.itemNameSourceField = value
                Me.RaisePropertyChanged("ItemNameSource")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property UOM() As String
            Get
                Return Me.uOMField
            End Get
            Set
                Me.uOMField = value
                Me.RaisePropertyChanged("UOM")
            End Set
        End Property

        ''' <summary>
        ''' With IsNullable:=true a Nothing BaseQty is written as xsi:nil, so a reader can tell it
        ''' apart from an explicit 0, which a plain Double could not carry.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=4)>  _
        Public Property BaseQty() As System.Nullable(Of Double)
            Get
                Return Me.baseQtyField
            End Get
            Set
                Me.baseQtyField = value
                Me.RaisePropertyChanged("BaseQty")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=5)>  _
        Public Property Qty() As System.Nullable(Of Double)
            Get
                Return Me.qtyField
            End Get
            Set
                Me.qtyField = value
                Me.RaisePropertyChanged("Qty")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
        Public Property COGS() As Decimal
            Get
                Return Me.cOGSField
            End Get
            Set
                Me.cOGSField = value
                Me.RaisePropertyChanged("COGS")
            End Set
        End Property
    End Class

    ''' <summary>
    ''' WOProductionList is the outer batch envelope for production records, written as a "wo"
    ''' wrapper holding one WOProductionData element per entry. A Nothing wo array yields an
    ''' envelope with no wrapper, while an empty array yields an empty one.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class WOProductionList
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged

        ''' <summary>
        ''' Arrays have a fixed size, so adding entries means building a new array and assigning it,
        ''' which is also the only way PropertyChanged("wo") gets raised.
        ''' </summary>
        Private woField() As WOProductionData

        <System.Xml.Serialization.XmlArrayAttribute(Order:=0)>  _
        Public Property wo() As WOProductionData()
            Get
                Return Me.woField
            End Get
            Set
                Me.woField = value
                Me.RaisePropertyChanged("wo")
            End Set
        End Property

        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class

    ''' <summary>
    ''' BPPData groups one S_BPP header with two independent arrays, details and payments, written
    ''' in that order by Order 0, 1 and 2. Each array is optional on output: a Nothing array drops
    ''' its wrapper, so a header without payments still serializes.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class BPPData
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged

        Private headerField As S_BPP

        Private detailsField() As S_BPPDetail

        ''' <summary>
        ''' S_BPPPaymentMethod items appear under a "payments" wrapper, each child element named
        ''' after that type.
        ''' </summary>
        Private paymentsField() As S_BPPPaymentMethod

        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property header() As S_BPP
            Get
                Return Me.headerField
            End Get
            Set
                Me.headerField = value
                Me.RaisePropertyChanged("header")
            End Set
        End Property

        <System.Xml.Serialization.XmlArrayAttribute(Order:=1)>  _
        Public Property details() As S_BPPDetail()
            Get
                Return Me.detailsField
            End Get
            Set
                Me.detailsField = value
                Me.RaisePropertyChanged("details")
            End Set
        End Property

        <System.Xml.Serialization.XmlArrayAttribute(Order:=2)>  _
        Public Property payments() As S_BPPPaymentMethod()
            Get
                Return Me.paymentsField
            End Get
            Set
                Me.paymentsField = value
                Me.RaisePropertyChanged("payments")
            End Set
        End Property

        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class

    ''' <summary>
    ''' S_BPP is the header of a BPP record: identifier fields as strings, numeric totals, rates and
    ''' counts as Nullable values that serialize as xsi:nil when unset, and export and upload fields
    ''' at the end. Its 25 elements run from BPPNo at Order 0 to Sts at Order 24.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class S_BPP
        Inherits EntityObject

        Private bPPNoField As String

        Private branchIdField As String

        ''' <summary>
        ''' BPPDate and BPPDateTime are separate nullable Dates; nothing here keeps the date part of
        ''' one equal to the other, and either one may be nil.
        ''' </summary>
        Private bPPDateField As System.Nullable(Of Date)

        Private bPPDateTimeField As System.Nullable(Of Date)

        Private cashierIDField As String

        Private shiftIDField As String

        Private userIDField As String

        Private memberIDField As String

        Private memberNameField As String

        Private remarkField As String

        ''' <summary>
        ''' No total here is computed from the others or from the detail lines; each is stored as
        ''' given, so sums must be filled in by whoever builds the record.
        ''' </summary>
        Private totalDiscountAmountField As System.Nullable(Of Double)

        Private totalTaxAmountField As System.Nullable(Of Double)

        Private totalTransactionField As System.Nullable(Of Double)

        ''' <summary>
        ''' ServiceChargeRate and ServiceChargeAmount, like PB1Rate and PB1Amount, are stored
        ''' independently, so setting a rate does not update its amount.
        ''' </summary>
        Private serviceChargeRateField As System.Nullable(Of Double)

        Private serviceChargeAmountField As System.Nullable(Of Double)

        Private pB1RateField As System.Nullable(Of Double)

        Private pB1AmountField As System.Nullable(Of Double)

        Private totalStructField As System.Nullable(Of Double)

        Private extraChargeField As System.Nullable(Of Double)

        ''' <summary>
        ''' Payment and Change are stored as given; nothing here derives Change from Payment and a
        ''' total.
        ''' </summary>
        Private paymentField As System.Nullable(Of Double)

        Private changeField As System.Nullable(Of Double)

        ''' <summary>
        ''' TransactionCount is Nullable(Of Integer), so it holds whole numbers only and is written
        ''' as nil when unset.
        ''' </summary>
        Private transactionCountField As System.Nullable(Of Integer)

        Private exportedFileNoField As String

        ''' <summary>
        ''' Because UploadDateTime is nullable, a record can be serialized before an upload time
        ''' exists; it goes out as xsi:nil until set.
        ''' </summary>
        Private uploadDateTimeField As System.Nullable(Of Date)

        ''' <summary>
        ''' Sts is a free string, and no set of allowed values is enforced here.
        ''' </summary>
        Private stsField As String

        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property BPPNo() As String
            Get
                Return Me.bPPNoField
            End Get
            Set
                Me.bPPNoField = value
                Me.RaisePropertyChanged("BPPNo")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property BranchId() As String
            Get
                Return Me.branchIdField
            End Get
            Set
                Me.branchIdField = value
                Me.RaisePropertyChanged("BranchId")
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

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=3)>  _
        Public Property BPPDateTime() As System.Nullable(Of Date)
            Get
                Return Me.bPPDateTimeField
            End Get
            Set
                Me.bPPDateTimeField = value
                Me.RaisePropertyChanged("BPPDateTime")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property CashierID() As String
            Get
                Return Me.cashierIDField
            End Get
            Set
                Me.cashierIDField = value
                Me.RaisePropertyChanged("CashierID")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
        Public Property ShiftID() As String
            Get
                Return Me.shiftIDField
            End Get
            Set
                Me.shiftIDField = value
                Me.RaisePropertyChanged("ShiftID")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
        Public Property UserID() As String
            Get
                Return Me.userIDField
            End Get
            Set
                Me.userIDField = value
                Me.RaisePropertyChanged("UserID")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=7)>  _
        Public Property MemberID() As String
            Get
                Return Me.memberIDField
            End Get
            Set
                Me.memberIDField = value
                Me.RaisePropertyChanged("MemberID")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=8)>  _
        Public Property MemberName() As String
            Get
                Return Me.memberNameField
            End Get
            Set
                Me.memberNameField = value
                Me.RaisePropertyChanged("MemberName")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=9)>  _
        Public Property Remark() As String
            Get
                Return Me.remarkField
            End Get
            Set
                Me.remarkField = value
                Me.RaisePropertyChanged("Remark")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=10)>  _
        Public Property TotalDiscountAmount() As System.Nullable(Of Double)
            Get
                Return Me.totalDiscountAmountField
            End Get
            Set
                Me.totalDiscountAmountField = value
                Me.RaisePropertyChanged("TotalDiscountAmount")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=11)>  _
        Public Property TotalTaxAmount() As System.Nullable(Of Double)
            Get
                Return Me.totalTaxAmountField
            End Get
            Set
                Me.totalTaxAmountField = value
                Me.RaisePropertyChanged("TotalTaxAmount")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=12)>  _
        Public Property TotalTransaction() As System.Nullable(Of Double)
            Get
                Return Me.totalTransactionField
            End Get
            Set
                Me.totalTransactionField = value
                Me.RaisePropertyChanged("TotalTransaction")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=13)>  _
        Public Property ServiceChargeRate() As System.Nullable(Of Double)
            Get
                Return Me.serviceChargeRateField
            End Get
            Set
                Me.serviceChargeRateField = value
                Me.RaisePropertyChanged("ServiceChargeRate")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=14)>  _
        Public Property ServiceChargeAmount() As System.Nullable(Of Double)
            Get
                Return Me.serviceChargeAmountField
            End Get
            Set
                Me.serviceChargeAmountField = value
                Me.RaisePropertyChanged("ServiceChargeAmount")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=15)>  _
        Public Property PB1Rate() As System.Nullable(Of Double)
            Get
                Return Me.pB1RateField
            End Get
            Set
                Me.pB1RateField = value
                Me.RaisePropertyChanged("PB1Rate")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=16)>  _
        Public Property PB1Amount() As System.Nullable(Of Double)
            Get
                Return Me.pB1AmountField
            End Get
            Set
                Me.pB1AmountField = value
                Me.RaisePropertyChanged("PB1Amount")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=17)>  _
        Public Property TotalStruct() As System.Nullable(Of Double)
            Get
                Return Me.totalStructField
            End Get
            Set
                Me.totalStructField = value
                Me.RaisePropertyChanged("TotalStruct")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=18)>  _
        Public Property ExtraCharge() As System.Nullable(Of Double)
            Get
                Return Me.extraChargeField
            End Get
            Set
                Me.extraChargeField = value
                Me.RaisePropertyChanged("ExtraCharge")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=19)>  _
        Public Property Payment() As System.Nullable(Of Double)
            Get
                Return Me.paymentField
            End Get
            Set
                Me.paymentField = value
                Me.RaisePropertyChanged("Payment")
            End Set
        End Property

        ''' <summary>
        ''' The brackets escape the identifier Change; the XML element name and the event name stay
        ''' plain "Change".
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=20)>  _
        Public Property [Change]() As System.Nullable(Of Double)
            Get
                Return Me.changeField
            End Get
            Set
                Me.changeField = value
                Me.RaisePropertyChanged("Change")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=21)>  _
        Public Property TransactionCount() As System.Nullable(Of Integer)
            Get
                Return Me.transactionCountField
            End Get
            Set
                Me.transactionCountField = value
                Me.RaisePropertyChanged("TransactionCount")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=22)>  _
        Public Property ExportedFileNo() As String
            Get
                Return Me.exportedFileNoField
            End Get
            Set
                Me.exportedFileNoField = value
                Me.RaisePropertyChanged("ExportedFileNo")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=23)>  _
        Public Property UploadDateTime() As System.Nullable(Of Date)
            Get
                Return Me.uploadDateTimeField
            End Get
            Set
                Me.uploadDateTimeField = value
                Me.RaisePropertyChanged("UploadDateTime")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=24)>  _
        Public Property Sts() As String
            Get
                Return Me.stsField
            End Get
            Set
                Me.stsField = value
                Me.RaisePropertyChanged("Sts")
            End Set
        End Property
    End Class

    ''' <summary>
    ''' S_BPPDetail is one line of a BPP record, tied to its S_BPP header only by an equal BPPNo
    ''' value and carried in BPPData.details. It repeats BPPDate from the header, and its pricing
    ''' fields are independent nullable numbers with no arithmetic between them.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class S_BPPDetail
        Inherits EntityObject

        ''' <summary>
        ''' ID is a non-nullable Integer, so a line that never had it set still writes
        ''' &lt;ID&gt;0&lt;/ID&gt;, which a receiver cannot tell apart from a real ID of 0.
        ''' </summary>
        Private idField As Integer

        Private bPPNoField As String

        Private bPPDateField As System.Nullable(Of Date)

        Private bPPProductField As String

        Private bPPDescriptionField As String

        ''' <summary>
        ''' Qty, Price, TaxRate, TaxAmount, Discount and Subtotal are each stored as given. For
        ''' example, Qty 2 and Price 5 leave Subtotal as Nothing unless it is set, and it is then
        ''' written as xsi:nil.
        ''' </summary>
        Private qtyField As System.Nullable(Of Double)

        Private priceField As System.Nullable(Of Double)

        Private taxRateField As System.Nullable(Of Double)

        Private taxAmountField As System.Nullable(Of Double)

        Private discountField As System.Nullable(Of Double)

        Private subtotalField As System.Nullable(Of Double)

        Private exportedFileNoField As String

        Private uploadDateTimeField As System.Nullable(Of Date)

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
        Public Property BPPNo() As String
            Get
                Return Me.bPPNoField
            End Get
            Set
                Me.bPPNoField = value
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
        Public Property BPPProduct() As String
            Get
                Return Me.bPPProductField
            End Get
            Set
                Me.bPPProductField = value
                Me.RaisePropertyChanged("BPPProduct")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property BPPDescription() As String
            Get
                Return Me.bPPDescriptionField
            End Get
            Set
                Me.bPPDescriptionField = value
                Me.RaisePropertyChanged("BPPDescription")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=5)>  _
        Public Property Qty() As System.Nullable(Of Double)
            Get
                Return Me.qtyField
            End Get
            Set
                Me.qtyField = value
                Me.RaisePropertyChanged("Qty")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=6)>  _
        Public Property Price() As System.Nullable(Of Double)
            Get
                Return Me.priceField
            End Get
            Set
                Me.priceField = value
                Me.RaisePropertyChanged("Price")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=7)>  _
        Public Property TaxRate() As System.Nullable(Of Double)
            Get
                Return Me.taxRateField
            End Get
            Set
                Me.taxRateField = value
                Me.RaisePropertyChanged("TaxRate")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=8)>  _
        Public Property TaxAmount() As System.Nullable(Of Double)
            Get
                Return Me.taxAmountField
            End Get
            Set
                Me.taxAmountField = value
                Me.RaisePropertyChanged("TaxAmount")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=9)>  _
        Public Property Discount() As System.Nullable(Of Double)
            Get
                Return Me.discountField
            End Get
            Set
                Me.discountField = value
                Me.RaisePropertyChanged("Discount")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=10)>  _
        Public Property Subtotal() As System.Nullable(Of Double)
            Get
                Return Me.subtotalField
            End Get
            Set
                Me.subtotalField = value
                Me.RaisePropertyChanged("Subtotal")
            End Set
        End Property

        ''' <summary>
        ''' ExportedFileNo has no IsNullable here, so a Nothing value drops the element instead of
        ''' writing nil, unlike the nullable UploadDateTime that follows.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=11)>  _
        Public Property ExportedFileNo() As String
            Get
                Return Me.exportedFileNoField
            End Get
            Set
                Me.exportedFileNoField = value
                Me.RaisePropertyChanged("ExportedFileNo")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=12)>  _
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

End Namespace
