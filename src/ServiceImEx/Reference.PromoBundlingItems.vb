' Defines seven data classes that carry promotion rows as XML. Each class keeps plain private
' backing fields and exposes them through properties. Each setter stores the value and then calls
' the inherited RaisePropertyChanged with the property's name. Every property maps to an XML
' element whose position is fixed by its Order value. All seven classes start with DetailNo,
' PromoNo and four nullable window bounds, and end with UpdateUser and UpdateDate; they differ
' only in the middle, where a row carries an item, an item group, a quantity, a discount or an
' amount. No member here computes, validates or links rows, so matching rows by PromoNo and
' DetailNo and checking the windows happen elsewhere.
Option Strict On
Option Explicit On


Namespace ServiceImEx
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class T_PromoDiscountAmount
        Inherits EntityObject
        
        ''' <summary>
        ''' Holds one per-item discount row in thirteen fields, each passed in and out unchanged by
        ''' its property. DetailNo is the only non-nullable value here, so a new instance holds 0
        ''' and the element is always written. If the element is missing on read, the field also
        ''' stays 0, which makes "sent 0" and "not sent" look the same.
        ''' </summary>
        Private detailNoField As Integer
        
        ''' <summary>
        ''' The string properties carry no IsNullable flag, so a Nothing value is left out of the
        ''' XML entirely; an empty string, by contrast, is written as an empty element and read back
        ''' as an empty string.
        ''' </summary>
        Private promoNoField As String
        
        ''' <summary>
        ''' The date window and the time window are four separate nullable Date fields, and each can
        ''' be Nothing on its own. This class never compares a From value with its To value, so a
        ''' range whose end precedes its start is stored exactly as given.
        ''' </summary>
        Private effectiveDateFromField As System.Nullable(Of Date)
        
        Private effectiveDateToField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' The time bounds use the full Date type, so each value carries a date part alongside the
        ''' time of day, and nothing here strips or normalises that date part.
        ''' </summary>
        Private effectiveTimeFromField As System.Nullable(Of Date)
        
        Private effectiveTimeToField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' itemIDField and itemNameField sit side by side with no link between them, so the name is
        ''' never looked up from the ID and each holds whatever was last assigned.
        ''' </summary>
        Private itemIDField As String
        
        Private itemNameField As String
        
        Private uOMField As String
        
        ''' <summary>
        ''' Quantity is a nullable Double, so fractional and negative values are accepted as they
        ''' come, and Nothing (not supplied) is kept distinct from 0.
        ''' </summary>
        Private qtyField As System.Nullable(Of Double)
        
        ''' <summary>
        ''' DiscountAmount is the member that sets this class apart from the plain item classes.
        ''' Placing it at Order 10 pushes UpdateUser and UpdateDate to 11 and 12, so those two audit
        ''' elements carry different Order numbers here than in T_PromoItemBuy.
        ''' </summary>
        Private discountAmountField As System.Nullable(Of Double)
        
        ''' <summary>
        ''' The audit fields are plain storage: no setter stamps them, so assigning ItemID or Qty
        ''' leaves UpdateUser and UpdateDate as they were.
        ''' </summary>
        Private updateUserField As String
        
        Private updateDateField As System.Nullable(Of Date)
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property DetailNo() As Integer
            Get
                Return Me.detailNoField
            End Get
            Set
                ' The field is written before RaisePropertyChanged is called, so anything that
                ' call triggers and that reads the property back sees the new value; swapping the
                ' two lines would expose the old one. There is no equality check, so assigning the
                ' same value again still makes the call.
                Me.detailNoField = value
                ' The literal must spell the property name exactly, because the compiler does not
                ' check it. Renaming DetailNo without editing this string would leave the raised
                ' name pointing at a property that no longer exists.
                Me.RaisePropertyChanged("DetailNo")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property PromoNo() As String
            Get
                ' PromoNo is Order 1, straight after DetailNo. Once Order is set on one member,
                ' the XmlSerializer requires it on every serialised member of the class. Any
                ' property added here therefore needs its own Order; for example, 13 would place
                ' it after UpdateDate.
                Return Me.promoNoField
            End Get
            Set
                Me.promoNoField = value
                Me.RaisePropertyChanged("PromoNo")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=2)>  _
        Public Property EffectiveDateFrom() As System.Nullable(Of Date)
            Get
                ' EffectiveDateFrom is marked IsNullable, so a Nothing value is written as an
                ' element flagged with xsi:nil rather than dropped, and reading that element back
                ' yields Nothing again.
                Return Me.effectiveDateFromField
            End Get
            Set
                Me.effectiveDateFromField = value
                Me.RaisePropertyChanged("EffectiveDateFrom")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=3)>  _
        Public Property EffectiveDateTo() As System.Nullable(Of Date)
            Get
                Return Me.effectiveDateToField
            End Get
            Set
                Me.effectiveDateToField = value
                Me.RaisePropertyChanged("EffectiveDateTo")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=4)>  _
        Public Property EffectiveTimeFrom() As System.Nullable(Of Date)
            Get
                ' The XmlSerializer writes a Date whose Kind is Local together with its UTC offset
                ' and reads it back converted to the reader's local time. A time-of-day value such
                ' as 08:00 can therefore shift when sender and receiver sit in different zones.
                Return Me.effectiveTimeFromField
            End Get
            Set
                Me.effectiveTimeFromField = value
                Me.RaisePropertyChanged("EffectiveTimeFrom")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=5)>  _
        Public Property EffectiveTimeTo() As System.Nullable(Of Date)
            Get
                Return Me.effectiveTimeToField
            End Get
            Set
                Me.effectiveTimeToField = value
                Me.RaisePropertyChanged("EffectiveTimeTo")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
        Public Property ItemID() As String
            Get
                Return Me.itemIDField
            End Get
            Set
                ' Assigning a new ItemID neither clears nor refreshes ItemName, so if only one of
                ' them is updated the row can hold an ID and a name that describe different items.
                Me.itemIDField = value
                Me.RaisePropertyChanged("ItemID")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=7)>  _
        Public Property ItemName() As String
            Get
                Return Me.itemNameField
            End Get
            Set
                Me.itemNameField = value
                Me.RaisePropertyChanged("ItemName")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=8)>  _
        Public Property UOM() As String
            Get
                ' UOM is free text; no set of allowed units is checked, and no conversion is
                ' applied to Qty when it changes.
                Return Me.uOMField
            End Get
            Set
                Me.uOMField = value
                Me.RaisePropertyChanged("UOM")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=9)>  _
        Public Property Qty() As System.Nullable(Of Double)
            Get
                Return Me.qtyField
            End Get
            Set
                ' No range check comes before the store, so 0, -3 and 2.5 are all kept. Assigning
                ' Nothing also makes the notifying call, which lets a caller clear the quantity.
                Me.qtyField = value
                Me.RaisePropertyChanged("Qty")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=10)>  _
        Public Property DiscountAmount() As System.Nullable(Of Double)
            Get
                ' Like Qty, DiscountAmount is a nullable Double. Reading .Value on a row whose
                ' element was nil or absent throws InvalidOperationException, so HasValue or
                ' GetValueOrDefault is needed first.
                Return Me.discountAmountField
            End Get
            Set
                Me.discountAmountField = value
                Me.RaisePropertyChanged("DiscountAmount")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=11)>  _
        Public Property UpdateUser() As String
            Get
                Return Me.updateUserField
            End Get
            Set
                Me.updateUserField = value
                Me.RaisePropertyChanged("UpdateUser")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=12)>  _
        Public Property UpdateDate() As System.Nullable(Of Date)
            Get
                ' When both audit fields are unset, the XML shows them differently: UpdateDate is
                ' nullable and written as a nil element, while UpdateUser is simply omitted.
                Return Me.updateDateField
            End Get
            Set
                Me.updateDateField = value
                Me.RaisePropertyChanged("UpdateDate")
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class T_PromoBundling
        Inherits EntityObject
        
        ''' <summary>
        ''' Holds a bundle row with the same key and window fields as the other classes, but with no
        ''' item, group or quantity, only Amount. With nine members its Order values run from 0 to
        ''' 8, so UpdateUser sits at 7 here. Order is counted per class, not shared between classes.
        ''' </summary>
        Private detailNoField As Integer
        
        Private promoNoField As String
        
        Private effectiveDateFromField As System.Nullable(Of Date)
        
        Private effectiveDateToField As System.Nullable(Of Date)
        
        Private effectiveTimeFromField As System.Nullable(Of Date)
        
        Private effectiveTimeToField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' Amount is a single nullable Double for the whole row. Nothing here sums it, or checks it
        ''' against, the T_PromoBundlingDetail rows that carry the same PromoNo.
        ''' </summary>
        Private amountField As System.Nullable(Of Double)
        
        Private updateUserField As String
        
        Private updateDateField As System.Nullable(Of Date)
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property DetailNo() As Integer
            Get
                Return Me.detailNoField
            End Get
            Set
                Me.detailNoField = value
                Me.RaisePropertyChanged("DetailNo")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property PromoNo() As String
            Get
                ' PromoNo is returned exactly as it was assigned, with no trimming or case
                ' folding, so values such as "P1" and "p1 " stay distinct if rows are later
                ' matched on this string.
                Return Me.promoNoField
            End Get
            Set
                Me.promoNoField = value
                Me.RaisePropertyChanged("PromoNo")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=2)>  _
        Public Property EffectiveDateFrom() As System.Nullable(Of Date)
            Get
                Return Me.effectiveDateFromField
            End Get
            Set
                Me.effectiveDateFromField = value
                Me.RaisePropertyChanged("EffectiveDateFrom")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=3)>  _
        Public Property EffectiveDateTo() As System.Nullable(Of Date)
            Get
                Return Me.effectiveDateToField
            End Get
            Set
                Me.effectiveDateToField = value
                Me.RaisePropertyChanged("EffectiveDateTo")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=4)>  _
        Public Property EffectiveTimeFrom() As System.Nullable(Of Date)
            Get
                Return Me.effectiveTimeFromField
            End Get
            Set
                Me.effectiveTimeFromField = value
                Me.RaisePropertyChanged("EffectiveTimeFrom")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=5)>  _
        Public Property EffectiveTimeTo() As System.Nullable(Of Date)
            Get
                Return Me.effectiveTimeToField
            End Get
            Set
                Me.effectiveTimeToField = value
                Me.RaisePropertyChanged("EffectiveTimeTo")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=6)>  _
        Public Property Amount() As System.Nullable(Of Double)
            Get
                ' The getter returns the Nullable unchanged. Visual Basic arithmetic on it is
                ' lifted, so Amount * 2 is Nothing rather than 0 when Amount has no value.
                Return Me.amountField
            End Get
            Set
                Me.amountField = value
                ' The setter raises only "Amount"; the class holds no derived value, so nothing
                ' else is recalculated or raised alongside it.
                Me.RaisePropertyChanged("Amount")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=7)>  _
        Public Property UpdateUser() As String
            Get
                Return Me.updateUserField
            End Get
            Set
                Me.updateUserField = value
                Me.RaisePropertyChanged("UpdateUser")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=8)>  _
        Public Property UpdateDate() As System.Nullable(Of Date)
            Get
                ' A nil UpdateDate element and an absent one both come back as Nothing, so a
                ' reader cannot tell whether the sender stated "no update date" or sent nothing.
                Return Me.updateDateField
            End Get
            Set
                Me.updateDateField = value
                Me.RaisePropertyChanged("UpdateDate")
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class T_PromoBundlingDetail
        Inherits EntityObject
        
        ''' <summary>
        ''' Holds one item line with the same twelve members, in the same Order 0 to 11, as
        ''' T_PromoItemBuy and T_PromoItemGet. The child element sequences of the three classes are
        ''' therefore identical, and only the type name sets them apart.
        ''' </summary>
        Private detailNoField As Integer
        
        Private promoNoField As String
        
        ''' <summary>
        ''' Each detail row keeps its own copy of the four window bounds instead of reading them
        ''' from a T_PromoBundling row. A detail line can therefore hold a window that differs from
        ''' the one on a bundle row with the same PromoNo, and nothing here keeps them in step.
        ''' </summary>
        Private effectiveDateFromField As System.Nullable(Of Date)
        
        Private effectiveDateToField As System.Nullable(Of Date)
        
        Private effectiveTimeFromField As System.Nullable(Of Date)
        
        Private effectiveTimeToField As System.Nullable(Of Date)
        
        Private itemIDField As String
        
        Private itemNameField As String
        
        Private uOMField As String
        
        ''' <summary>
        ''' qtyField starts as Nothing, so a newly constructed detail row reports no quantity until
        ''' one is assigned or read from XML.
        ''' </summary>
        Private qtyField As System.Nullable(Of Double)
        
        Private updateUserField As String
        
        Private updateDateField As System.Nullable(Of Date)
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property DetailNo() As Integer
            Get
                Return Me.detailNoField
            End Get
            Set
                Me.detailNoField = value
                Me.RaisePropertyChanged("DetailNo")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property PromoNo() As String
            Get
                ' PromoNo is a stored string, not a reference to a T_PromoBundling object, so
                ' changing PromoNo on a bundle row leaves this value as it was.
                Return Me.promoNoField
            End Get
            Set
                Me.promoNoField = value
                Me.RaisePropertyChanged("PromoNo")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=2)>  _
        Public Property EffectiveDateFrom() As System.Nullable(Of Date)
            Get
                Return Me.effectiveDateFromField
            End Get
            Set
                Me.effectiveDateFromField = value
                Me.RaisePropertyChanged("EffectiveDateFrom")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=3)>  _
        Public Property EffectiveDateTo() As System.Nullable(Of Date)
            Get
                Return Me.effectiveDateToField
            End Get
            Set
                Me.effectiveDateToField = value
                Me.RaisePropertyChanged("EffectiveDateTo")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=4)>  _
        Public Property EffectiveTimeFrom() As System.Nullable(Of Date)
            Get
                Return Me.effectiveTimeFromField
            End Get
            Set
                Me.effectiveTimeFromField = value
                Me.RaisePropertyChanged("EffectiveTimeFrom")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=5)>  _
        Public Property EffectiveTimeTo() As System.Nullable(Of Date)
            Get
                Return Me.effectiveTimeToField
            End Get
            Set
                Me.effectiveTimeToField = value
                Me.RaisePropertyChanged("EffectiveTimeTo")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
        Public Property ItemID() As String
            Get
                Return Me.itemIDField
            End Get
            Set
                Me.itemIDField = value
                Me.RaisePropertyChanged("ItemID")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=7)>  _
        Public Property ItemName() As String
            Get
                Return Me.itemNameField
            End Get
            Set
                Me.itemNameField = value
                Me.RaisePropertyChanged("ItemName")
            End Set
        End Property
        
        '''<remarks/>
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
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=9)>  _
        Public Property Qty() As System.Nullable(Of Double)
            Get
                Return Me.qtyField
            End Get
            Set
                Me.qtyField = value
                Me.RaisePropertyChanged("Qty")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=10)>  _
        Public Property UpdateUser() As String
            Get
                Return Me.updateUserField
            End Get
            Set
                Me.updateUserField = value
                ' UpdateUser is Order 10 here because no amount member sits between Qty and it. In
                ' T_PromoDiscountAmount the same name is Order 11, so Order numbers from 10 onward
                ' cannot be used to match members across these classes.
                Me.RaisePropertyChanged("UpdateUser")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=11)>  _
        Public Property UpdateDate() As System.Nullable(Of Date)
            Get
                Return Me.updateDateField
            End Get
            Set
                Me.updateDateField = value
                Me.RaisePropertyChanged("UpdateDate")
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class T_PromoItemBuy
        Inherits EntityObject
        
        ''' <summary>
        ''' Holds one item row keyed by PromoNo and DetailNo. Its shape and Order values match
        ''' T_PromoItemGet exactly, so the two are told apart only by their type, never by a field
        ''' value.
        ''' </summary>
        Private detailNoField As Integer
        
        Private promoNoField As String
        
        Private effectiveDateFromField As System.Nullable(Of Date)
        
        Private effectiveDateToField As System.Nullable(Of Date)
        
        Private effectiveTimeFromField As System.Nullable(Of Date)
        
        Private effectiveTimeToField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' ItemID takes Order 6 here, the same slot ItemGroupID takes in the group classes. Item
        ''' rows and group rows therefore differ in their element name at that position while
        ''' sharing the rest of the sequence.
        ''' </summary>
        Private itemIDField As String
        
        Private itemNameField As String
        
        Private uOMField As String
        
        Private qtyField As System.Nullable(Of Double)
        
        Private updateUserField As String
        
        Private updateDateField As System.Nullable(Of Date)
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property DetailNo() As Integer
            Get
                ' DetailNo cannot be Nothing, so a row deserialised without a DetailNo element
                ' looks the same as one that sent 0, and a caller cannot use 0 to detect a missing
                ' value.
                Return Me.detailNoField
            End Get
            Set
                Me.detailNoField = value
                Me.RaisePropertyChanged("DetailNo")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property PromoNo() As String
            Get
                Return Me.promoNoField
            End Get
            Set
                ' Nothing is a valid assignment here: the setter stores it and still makes the
                ' notifying call, and on the next serialisation the PromoNo element is left out.
                Me.promoNoField = value
                Me.RaisePropertyChanged("PromoNo")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=2)>  _
        Public Property EffectiveDateFrom() As System.Nullable(Of Date)
            Get
                Return Me.effectiveDateFromField
            End Get
            Set
                Me.effectiveDateFromField = value
                Me.RaisePropertyChanged("EffectiveDateFrom")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=3)>  _
        Public Property EffectiveDateTo() As System.Nullable(Of Date)
            Get
                Return Me.effectiveDateToField
            End Get
            Set
                Me.effectiveDateToField = value
                Me.RaisePropertyChanged("EffectiveDateTo")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=4)>  _
        Public Property EffectiveTimeFrom() As System.Nullable(Of Date)
            Get
                Return Me.effectiveTimeFromField
            End Get
            Set
                ' Setting EffectiveTimeFrom does not change EffectiveDateFrom; the two From values
                ' are separate fields, so, for example, a time bound can be present while the date
                ' bound is Nothing.
                Me.effectiveTimeFromField = value
                Me.RaisePropertyChanged("EffectiveTimeFrom")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=5)>  _
        Public Property EffectiveTimeTo() As System.Nullable(Of Date)
            Get
                Return Me.effectiveTimeToField
            End Get
            Set
                Me.effectiveTimeToField = value
                Me.RaisePropertyChanged("EffectiveTimeTo")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
        Public Property ItemID() As String
            Get
                Return Me.itemIDField
            End Get
            Set
                Me.itemIDField = value
                Me.RaisePropertyChanged("ItemID")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=7)>  _
        Public Property ItemName() As String
            Get
                Return Me.itemNameField
            End Get
            Set
                Me.itemNameField = value
                Me.RaisePropertyChanged("ItemName")
            End Set
        End Property
        
        '''<remarks/>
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
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=9)>  _
        Public Property Qty() As System.Nullable(Of Double)
            Get
                Return Me.qtyField
            End Get
            Set
                ' The setter stores any Double, including NaN and the infinities. The
                ' XmlSerializer writes these as the XML Schema tokens NaN, INF and -INF, which a
                ' reader must accept.
                Me.qtyField = value
                Me.RaisePropertyChanged("Qty")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=10)>  _
        Public Property UpdateUser() As String
            Get
                Return Me.updateUserField
            End Get
            Set
                Me.updateUserField = value
                Me.RaisePropertyChanged("UpdateUser")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=11)>  _
        Public Property UpdateDate() As System.Nullable(Of Date)
            Get
                Return Me.updateDateField
            End Get
            Set
                ' No setter here assigns UpdateDate, not even UpdateUser's, so a caller that wants
                ' both audit values current has to assign each one.
                Me.updateDateField = value
                Me.RaisePropertyChanged("UpdateDate")
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class T_PromoItemGet
        Inherits EntityObject
        
        ''' <summary>
        ''' Has the same twelve members and Order sequence as T_PromoItemBuy. A change to one
        ''' class's members or Order values does not carry over to the other, so the two must be
        ''' edited together to keep their XML alike.
        ''' </summary>
        Private detailNoField As Integer
        
        Private promoNoField As String
        
        Private effectiveDateFromField As System.Nullable(Of Date)
        
        Private effectiveDateToField As System.Nullable(Of Date)
        
        Private effectiveTimeFromField As System.Nullable(Of Date)
        
        Private effectiveTimeToField As System.Nullable(Of Date)
        
        Private itemIDField As String
        
        Private itemNameField As String
        
        Private uOMField As String
        
        ''' <summary>
        ''' This Qty is independent of T_PromoItemBuy's Qty, and nothing here ties the quantity on
        ''' this row to a Buy row that shares its PromoNo.
        ''' </summary>
        Private qtyField As System.Nullable(Of Double)
        
        Private updateUserField As String
        
        Private updateDateField As System.Nullable(Of Date)
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property DetailNo() As Integer
            Get
                Return Me.detailNoField
            End Get
            Set
                Me.detailNoField = value
                Me.RaisePropertyChanged("DetailNo")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property PromoNo() As String
            Get
                Return Me.promoNoField
            End Get
            Set
                Me.promoNoField = value
                ' The literal "PromoNo" is the same in every class here, so a name alone cannot
                ' tell which type of row raised it; the sender object has to be inspected as well.
                Me.RaisePropertyChanged("PromoNo")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=2)>  _
        Public Property EffectiveDateFrom() As System.Nullable(Of Date)
            Get
                Return Me.effectiveDateFromField
            End Get
            Set
                Me.effectiveDateFromField = value
                Me.RaisePropertyChanged("EffectiveDateFrom")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=3)>  _
        Public Property EffectiveDateTo() As System.Nullable(Of Date)
            Get
                Return Me.effectiveDateToField
            End Get
            Set
                Me.effectiveDateToField = value
                Me.RaisePropertyChanged("EffectiveDateTo")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=4)>  _
        Public Property EffectiveTimeFrom() As System.Nullable(Of Date)
            Get
                Return Me.effectiveTimeFromField
            End Get
            Set
                Me.effectiveTimeFromField = value
                Me.RaisePropertyChanged("EffectiveTimeFrom")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=5)>  _
        Public Property EffectiveTimeTo() As System.Nullable(Of Date)
            Get
                Return Me.effectiveTimeToField
            End Get
            Set
                Me.effectiveTimeToField = value
                Me.RaisePropertyChanged("EffectiveTimeTo")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
        Public Property ItemID() As String
            Get
                Return Me.itemIDField
            End Get
            Set
                Me.itemIDField = value
                Me.RaisePropertyChanged("ItemID")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=7)>  _
        Public Property ItemName() As String
            Get
                Return Me.itemNameField
            End Get
            Set
                Me.itemNameField = value
                Me.RaisePropertyChanged("ItemName")
            End Set
        End Property
        
        '''<remarks/>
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
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=9)>  _
        Public Property Qty() As System.Nullable(Of Double)
            Get
                Return Me.qtyField
            End Get
            Set
                Me.qtyField = value
                Me.RaisePropertyChanged("Qty")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=10)>  _
        Public Property UpdateUser() As String
            Get
                Return Me.updateUserField
            End Get
            Set
                Me.updateUserField = value
                Me.RaisePropertyChanged("UpdateUser")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=11)>  _
        Public Property UpdateDate() As System.Nullable(Of Date)
            Get
                Return Me.updateDateField
            End Get
            Set
                Me.updateDateField = value
                Me.RaisePropertyChanged("UpdateDate")
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class T_PromoItemGroupBuy
        Inherits EntityObject
        
        ''' <summary>
        ''' Mirrors T_PromoItemBuy but names an item group instead of an item. ItemGroupID and
        ''' ItemGroupName take Orders 6 and 7, and UOM, Qty and the audit fields keep the same
        ''' slots, 8 to 11.
        ''' </summary>
        Private detailNoField As Integer
        
        Private promoNoField As String
        
        Private effectiveDateFromField As System.Nullable(Of Date)
        
        Private effectiveDateToField As System.Nullable(Of Date)
        
        Private effectiveTimeFromField As System.Nullable(Of Date)
        
        Private effectiveTimeToField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' The group ID and group name are separate strings with no lookup between them, so
        ''' updating one leaves the other unchanged.
        ''' </summary>
        Private itemGroupIDField As String
        
        Private itemGroupNameField As String
        
        ''' <summary>
        ''' UOM and Qty are stored once per group row; this class holds no list of the group's items
        ''' and no per-item quantities.
        ''' </summary>
        Private uOMField As String
        
        Private qtyField As System.Nullable(Of Double)
        
        Private updateUserField As String
        
        Private updateDateField As System.Nullable(Of Date)
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property DetailNo() As Integer
            Get
                Return Me.detailNoField
            End Get
            Set
                Me.detailNoField = value
                Me.RaisePropertyChanged("DetailNo")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property PromoNo() As String
            Get
                Return Me.promoNoField
            End Get
            Set
                Me.promoNoField = value
                Me.RaisePropertyChanged("PromoNo")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=2)>  _
        Public Property EffectiveDateFrom() As System.Nullable(Of Date)
            Get
                Return Me.effectiveDateFromField
            End Get
            Set
                Me.effectiveDateFromField = value
                Me.RaisePropertyChanged("EffectiveDateFrom")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=3)>  _
        Public Property EffectiveDateTo() As System.Nullable(Of Date)
            Get
                Return Me.effectiveDateToField
            End Get
            Set
                Me.effectiveDateToField = value
                Me.RaisePropertyChanged("EffectiveDateTo")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=4)>  _
        Public Property EffectiveTimeFrom() As System.Nullable(Of Date)
            Get
                Return Me.effectiveTimeFromField
            End Get
            Set
                Me.effectiveTimeFromField = value
                Me.RaisePropertyChanged("EffectiveTimeFrom")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=5)>  _
        Public Property EffectiveTimeTo() As System.Nullable(Of Date)
            Get
                Return Me.effectiveTimeToField
            End Get
            Set
                Me.effectiveTimeToField = value
                Me.RaisePropertyChanged("EffectiveTimeTo")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
        Public Property ItemGroupID() As String
            Get
                Return Me.itemGroupIDField
            End Get
            Set
                Me.itemGroupIDField = value
                ' The raised name is "ItemGroupID", not the item classes' "ItemID", so anything
                ' keyed on that string treats changes to group rows and item rows separately.
                Me.RaisePropertyChanged("ItemGroupID")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=7)>  _
        Public Property ItemGroupName() As String
            Get
                Return Me.itemGroupNameField
            End Get
            Set
                Me.itemGroupNameField = value
                Me.RaisePropertyChanged("ItemGroupName")
            End Set
        End Property
        
        '''<remarks/>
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
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=9)>  _
        Public Property Qty() As System.Nullable(Of Double)
            Get
                Return Me.qtyField
            End Get
            Set
                ' Qty is stored as given; a Nothing here is kept apart from 0 and comes out as a
                ' nil element on serialisation.
                Me.qtyField = value
                Me.RaisePropertyChanged("Qty")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=10)>  _
        Public Property UpdateUser() As String
            Get
                Return Me.updateUserField
            End Get
            Set
                Me.updateUserField = value
                Me.RaisePropertyChanged("UpdateUser")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=11)>  _
        Public Property UpdateDate() As System.Nullable(Of Date)
            Get
                Return Me.updateDateField
            End Get
            Set
                Me.updateDateField = value
                Me.RaisePropertyChanged("UpdateDate")
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class T_PromoItemGroupGet
        Inherits EntityObject
        
        ''' <summary>
        ''' Mirrors T_PromoItemGroupBuy member for member and Order for Order; only the class name
        ''' and the XML type name differ.
        ''' </summary>
        Private detailNoField As Integer
        
        Private promoNoField As String
        
        Private effectiveDateFromField As System.Nullable(Of Date)
        
        Private effectiveDateToField As System.Nullable(Of Date)
        
        Private effectiveTimeFromField As System.Nullable(Of Date)
        
        Private effectiveTimeToField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' Because the class is marked Serializable, field-based formatters persist these private
        ''' field names. Renaming a field would change that stored form, while the XML, which
        ''' follows the property names, would stay the same.
        ''' </summary>
        Private itemGroupIDField As String
        
        Private itemGroupNameField As String
        
        Private uOMField As String
        
        Private qtyField As System.Nullable(Of Double)
        
        Private updateUserField As String
        
        Private updateDateField As System.Nullable(Of Date)
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property DetailNo() As Integer
            Get
                Return Me.detailNoField
            End Get
            Set
                Me.detailNoField = value
                Me.RaisePropertyChanged("DetailNo")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property PromoNo() As String
            Get
                Return Me.promoNoField
            End Get
            Set
                Me.promoNoField = value
                Me.RaisePropertyChanged("PromoNo")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=2)>  _
        Public Property EffectiveDateFrom() As System.Nullable(Of Date)
            Get
                Return Me.effectiveDateFromField
            End Get
            Set
                Me.effectiveDateFromField = value
                Me.RaisePropertyChanged("EffectiveDateFrom")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=3)>  _
        Public Property EffectiveDateTo() As System.Nullable(Of Date)
            Get
                Return Me.effectiveDateToField
            End Get
            Set
                Me.effectiveDateToField = value
                Me.RaisePropertyChanged("EffectiveDateTo")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=4)>  _
        Public Property EffectiveTimeFrom() As System.Nullable(Of Date)
            Get
                Return Me.effectiveTimeFromField
            End Get
            Set
                Me.effectiveTimeFromField = value
                Me.RaisePropertyChanged("EffectiveTimeFrom")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=5)>  _
        Public Property EffectiveTimeTo() As System.Nullable(Of Date)
            Get
                Return Me.effectiveTimeToField
            End Get
            Set
                Me.effectiveTimeToField = value
                Me.RaisePropertyChanged("EffectiveTimeTo")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
        Public Property ItemGroupID() As String
            Get
                Return Me.itemGroupIDField
            End Get
            Set
                Me.itemGroupIDField = value
                ' The setter stores the group ID as given; an empty string is kept and written as
                ' an empty element, whereas Nothing drops the element.
                Me.RaisePropertyChanged("ItemGroupID")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=7)>  _
        Public Property ItemGroupName() As String
            Get
                Return Me.itemGroupNameField
            End Get
            Set
                Me.itemGroupNameField = value
                Me.RaisePropertyChanged("ItemGroupName")
            End Set
        End Property
        
        '''<remarks/>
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
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=9)>  _
        Public Property Qty() As System.Nullable(Of Double)
            Get
                Return Me.qtyField
            End Get
            Set
                Me.qtyField = value
                Me.RaisePropertyChanged("Qty")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=10)>  _
        Public Property UpdateUser() As String
            Get
                Return Me.updateUserField
            End Get
            Set
                Me.updateUserField = value
                Me.RaisePropertyChanged("UpdateUser")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=11)>  _
        Public Property UpdateDate() As System.Nullable(Of Date)
            Get
                Return Me.updateDateField
            End Get
            Set
                ' As in every class here, the last member carries the highest Order, so a member
                ' added after UpdateDate would take Order 12 in this class.
                Me.updateDateField = value
                Me.RaisePropertyChanged("UpdateDate")
            End Set
        End Property
    End Class
    
End Namespace
