' Holds the data types that are sent to and from a promotion and coupon service through
' XmlSerializer. They cover multi-level prices with their detail rows, purchase promotions,
' special-price purchases, coupons, wrapper lists of promotions and coupons, and a per-item
' import/export status. Each entity class keeps its state in private backing fields and exposes
' them through properties whose XmlElement Order fixes the element sequence on the wire. Each
' setter stores the value first and then raises PropertyChanged with the property's own name, so
' bound views see the new value. The four T_ classes and M_Coupon inherit EntityObject, while
' PromoList, ImExStatusData, ImExStatus and CouponList implement INotifyPropertyChanged
' themselves.
Namespace ServiceImEx
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Partial Public Class T_PromoMultiLevelPrice
        Inherits EntityObject
        
        ''' <summary>
        ''' An Integer, so a fresh instance reports 0 and always writes a DetailNo element, unlike
        ''' the Nullable fields that can be nil.
        ''' </summary>
        Private detailNoField As Integer
        
        ''' <summary>
        ''' A null PromoNo leaves the element out entirely, because its XmlElement has no IsNullable
        ''' flag; an empty string still writes an empty element.
        ''' </summary>
        Private promoNoField As String
        
        ''' <summary>
        ''' Stays Nothing until assigned; with IsNullable true a Nothing value is written as an
        ''' element marked xsi:nil instead of being left out, so readers can tell "no start date"
        ''' from a missing field.
        ''' </summary>
        Private effectiveDateFromField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' Nothing checks that EffectiveDateTo is on or after EffectiveDateFrom; either end may
        ''' also be Nothing independently.
        ''' </summary>
        Private effectiveDateToField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' Held as a full Date rather than a TimeSpan, so any date part it carries is serialized
        ''' along with the time; nothing here strips or compares that part.
        ''' </summary>
        Private effectiveTimeFromField As System.Nullable(Of Date)
        
        Private effectiveTimeToField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' ItemID, ItemName and UOM are plain strings with no validation, so empty or null values
        ''' pass through unchanged.
        ''' </summary>
        Private itemIDField As String
        
        Private itemNameField As String
        
        Private uOMField As String
        
        Private updateUserField As String
        
        ''' <summary>
        ''' UpdateDate is nullable while UpdateUser is a plain string, so a record can carry a user
        ''' name with no timestamp or the reverse.
        ''' </summary>
        Private updateDateField As System.Nullable(Of Date)
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property DetailNo() As Integer
            Get
                ' Returns the backing field as stored, with no defaulting or trimming.
                Return Me.detailNoField
            End Get
            Set
                ' The value is stored before the event is raised, so a handler that reads DetailNo
                ' inside PropertyChanged already sees the new number.
                Me.detailNoField = value
                ' No equality check comes first, so assigning the same value again still raises
                ' PropertyChanged, and deserialization raises it once for each element it reads.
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
                ' The string must match the property name exactly; renaming the property without
                ' updating this literal silently breaks listeners that filter on the name.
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
                ' Assigning Nothing is allowed and still raises the event, which listeners should
                ' treat as clearing the start date.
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
                ' EffectiveTimeFrom and EffectiveTimeTo are independent of the date pair, and
                ' nothing here checks their order or how they combine with it.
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
                ' UOM is sent at Order 8, after ItemName; the Order values set by the attributes,
                ' not the order of the source, decide the element sequence.
                Return Me.uOMField
            End Get
            Set
                Me.uOMField = value
                Me.RaisePropertyChanged("UOM")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=9)>  _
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
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=10)>  _
        Public Property UpdateDate() As System.Nullable(Of Date)
            Get
                ' Order runs 0 to 10 across the eleven properties; XmlSerializer requires every
                ' serialized member to carry an Order once any does, so a new property here needs
                ' one too.
                Return Me.updateDateField
            End Get
            Set
                Me.updateDateField = value
                Me.RaisePropertyChanged("UpdateDate")
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Partial Public Class T_PromoMultiLevelPriceDet
        Inherits EntityObject
        
        ''' <summary>
        ''' Repeats DetailNo, PromoNo and ItemID from T_PromoMultiLevelPrice, but nothing in this
        ''' code links a detail row to its parent; any matching is left to the callers.
        ''' </summary>
        Private detailNoField As Integer
        
        Private promoNoField As String
        
        Private itemIDField As String
        
        ''' <summary>
        ''' Nothing and 0.0 differ here: Qty = Nothing is written as a nil element, while Qty = 0 is
        ''' written as the text "0".
        ''' </summary>
        Private qtyField As System.Nullable(Of Double)
        
        ''' <summary>
        ''' A plain Double with no rounding or range check, so negative, zero or fractional prices
        ''' are accepted as given.
        ''' </summary>
        Private priceField As System.Nullable(Of Double)
        
        Private updateUserField As String
        
        Private updateDateField As System.Nullable(Of Date)
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property DetailNo() As Integer
            Get
                ' Order values restart at 0 in each class, so this DetailNo at Order 0 does not
                ' clash with the one in T_PromoMultiLevelPrice.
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
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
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
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=3)>  _
        Public Property Qty() As System.Nullable(Of Double)
            Get
                Return Me.qtyField
            End Get
            Set
                ' Setting Qty raises PropertyChanged only for "Qty"; Price does not change with
                ' it, so listeners needing both must watch both names.
                Me.qtyField = value
                Me.RaisePropertyChanged("Qty")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=4)>  _
        Public Property Price() As System.Nullable(Of Double)
            Get
                Return Me.priceField
            End Get
            Set
                Me.priceField = value
                Me.RaisePropertyChanged("Price")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
        Public Property UpdateUser() As String
            Get
                ' UpdateUser sits at Order 5 here because this class has no date, time, name or
                ' unit fields ahead of it.
                Return Me.updateUserField
            End Get
            Set
                Me.updateUserField = value
                Me.RaisePropertyChanged("UpdateUser")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=6)>  _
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
    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class T_PromoPurchase
        Inherits EntityObject
        
        ''' <summary>
        ''' Same field set as T_PromoMultiLevelPrice plus a nullable Qty, which moves UpdateUser to
        ''' Order 10 and UpdateDate to Order 11.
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
        ''' Nullable Double inserted at Order 9, between UOM and UpdateUser; moving it would change
        ''' the element sequence that the XML readers on both sides expect.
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
                ' Stores before raising, as in the other classes, so handlers see the updated
                ' DetailNo.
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
                ' Like the multi-level price dates, EffectiveDateFrom may be Nothing and is
                ' written as a nil element in that case.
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
                ' Nothing keeps EffectiveTimeFrom before EffectiveTimeTo; a time window that
                ' crosses midnight is stored exactly as given.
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
                ' Assigning Nothing clears the quantity and still raises "Qty".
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
                ' UpdateDate is the last element, at Order 11, in this class.
                Return Me.updateDateField
            End Get
            Set
                Me.updateDateField = value
                Me.RaisePropertyChanged("UpdateDate")
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class T_PromoPurchaseSpecPrice
        Inherits EntityObject
        
        ''' <summary>
        ''' Carries both Qty (Order 9) and Price (Order 10), so UpdateUser and UpdateDate move to
        ''' Orders 11 and 12; this is the longest field set among the T_ classes.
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
        ''' Qty and Price are independent nullable values; a row may have a price with no quantity,
        ''' or the reverse, without complaint.
        ''' </summary>
        Private qtyField As System.Nullable(Of Double)
        
        ''' <summary>
        ''' Stored as a binary Double, so a decimal price may not round-trip exactly through
        ''' arithmetic done by callers, even though the serializer writes the stored value.
        ''' </summary>
        Private priceField As System.Nullable(Of Double)
        
        Private updateUserField As String
        
        Private updateDateField As System.Nullable(Of Date)
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property DetailNo() As Integer
            Get
                Return Me.detailNoField
            End Get
            Set
                ' Raising after assignment applies here too; a handler that throws leaves the new
                ' value already stored.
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
                ' Serialized with IsNullable, so a Nothing start date appears as a nil element
                ' rather than being dropped.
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
                ' Setter accepts any Double, including NaN or infinity, and raises "Qty"
                ' regardless.
                Me.qtyField = value
                Me.RaisePropertyChanged("Qty")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=10)>  _
        Public Property Price() As System.Nullable(Of Double)
            Get
                Return Me.priceField
            End Get
            Set
                ' Changing Price raises only "Price"; nothing recomputes or notifies Qty.
                Me.priceField = value
                Me.RaisePropertyChanged("Price")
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
                Return Me.updateDateField
            End Get
            Set
                ' UpdateDate is the last element, at Order 12, in this class.
                Me.updateDateField = value
                Me.RaisePropertyChanged("UpdateDate")
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234")>  _
    Public Class PromoList
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Holds PromoData entries as a plain array; Nothing and an empty array are different
        ''' states.
        ''' </summary>
        Private promoField() As PromoData
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=0)>  _
        Public Property promo() As PromoData()
            Get
                ' Returns the array reference itself, so changing an element through it alters
                ' this list without raising PropertyChanged.
                Return Me.promoField
            End Get
            Set
                ' Only replacing the whole array raises "promo"; per-element edits go unnoticed by
                ' listeners.
                Me.promoField = value
                Me.RaisePropertyChanged("promo")
            End Set
        End Property
        
        ''' <summary>
        ''' Declared here because PromoList inherits Object rather than EntityObject, so it has to
        ''' supply its own INotifyPropertyChanged plumbing.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Protected, so only this class or subclasses can raise the event; every setter routes
        ''' through it with the literal property name.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' RaiseEvent does nothing when no handler is attached, so no null check is needed; the
            ' sender is always this instance.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class ImExStatusData
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' The id is a free string with no format check; it is written first at Order 0.
        ''' </summary>
        Private idField As String
        
        ''' <summary>
        ''' Holds whatever integer the service sends; nothing here limits it to particular values,
        ''' and an unset instance reports 0.
        ''' </summary>
        Private successField As Integer
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property id() As String
            Get
                Return Me.idField
            End Get
            Set
                ' Assigning id raises "id" in lower case, matching the property name exactly,
                ' which listeners must also use.
                Me.idField = value
                Me.RaisePropertyChanged("id")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property success() As Integer
            Get
                Return Me.successField
            End Get
            Set
                ' An Integer, so success is always written even when never set, unlike a nullable
                ' field.
                Me.successField = value
                Me.RaisePropertyChanged("success")
            End Set
        End Property
        
        ''' <summary>
        ''' ImExStatusData carries its own PropertyChanged event because it inherits Object.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' Fires synchronously on the calling thread; handlers that touch UI elements must be
            ' ready for the thread the setter ran on.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class ImExStatus
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' XmlArray wraps the items in a "status" element; a Nothing array leaves that element out,
        ''' while an empty array writes an empty wrapper.
        ''' </summary>
        Private statusField() As ImExStatusData
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=0)>  _
        Public Property status() As ImExStatusData()
            Get
                ' Hands out the live array, so callers reading per-item results share it with this
                ' object.
                Return Me.statusField
            End Get
            Set
                ' Replacing the array raises "status" once; the previous array is simply dropped
                ' by this object.
                Me.statusField = value
                Me.RaisePropertyChanged("status")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' Same pattern as the other wrappers: no handlers means no effect, and the sender is
            ' always this instance.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class CouponList
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Array of M_Coupon wrapped by XmlArray in a "coupon" element; Nothing and empty serialize
        ''' differently, as with the other lists.
        ''' </summary>
        Private couponField() As M_Coupon
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=0)>  _
        Public Property coupon() As M_Coupon()
            Get
                ' Returns the live array, so element edits bypass the notification in the setter.
                Return Me.couponField
            End Get
            Set
                ' Stores the new array reference as given, with no copy, and then raises "coupon".
                Me.couponField = value
                Me.RaisePropertyChanged("coupon")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' Raised synchronously, so a handler that throws propagates back into the coupon
            ' setter after the array is already stored.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234")>  _
    Partial Public Class M_Coupon
        Inherits EntityObject
        
        ''' <summary>
        ''' CouponNo is the first element; a null value is omitted from the XML because no
        ''' IsNullable flag is set.
        ''' </summary>
        Private couponNoField As String
        
        Private couponGroupIDField As String
        
        ''' <summary>
        ''' A non-nullable Date with no IsNullable flag, so it is always written; an instance whose
        ''' CreateDate was never set sends Date.MinValue.
        ''' </summary>
        Private createDateField As Date
        
        ''' <summary>
        ''' Also non-nullable, so it defaults to Date.MinValue when unset; nothing checks it against
        ''' CreateDate.
        ''' </summary>
        Private expireDateField As Date
        
        ''' <summary>
        ''' POSNo is a plain string, while POSDate next to it is nullable, so either may be present
        ''' without the other.
        ''' </summary>
        Private pOSNoField As String
        
        ''' <summary>
        ''' Nothing until assigned; written as a nil element in that case, unlike CreateDate and
        ''' ExpireDate.
        ''' </summary>
        Private pOSDateField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' BranchId is a free string with no validation; it is written at Order 6.
        ''' </summary>
        Private branchIdField As String
        
        Private entryUserField As String
        
        ''' <summary>
        ''' Entry fields mirror the update fields: a string user and a nullable date, set
        ''' independently.
        ''' </summary>
        Private entryDateField As System.Nullable(Of Date)
        
        Private updateUserField As String
        
        Private updateDateField As System.Nullable(Of Date)
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property CouponNo() As String
            Get
                Return Me.couponNoField
            End Get
            Set
                Me.couponNoField = value
                Me.RaisePropertyChanged("CouponNo")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property CouponGroupID() As String
            Get
                Return Me.couponGroupIDField
            End Get
            Set
                Me.couponGroupIDField = value
                Me.RaisePropertyChanged("CouponGroupID")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property CreateDate() As Date
            Get
                Return Me.createDateField
            End Get
            Set
                ' Assigning CreateDate raises "CreateDate" even if the value equals the stored
                ' one, since no comparison is made.
                Me.createDateField = value
                Me.RaisePropertyChanged("CreateDate")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property ExpireDate() As Date
            Get
                Return Me.expireDateField
            End Get
            Set
                ' Setter accepts any Date, including one earlier than CreateDate.
                Me.expireDateField = value
                Me.RaisePropertyChanged("ExpireDate")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property POSNo() As String
            Get
                Return Me.pOSNoField
            End Get
            Set
                Me.pOSNoField = value
                Me.RaisePropertyChanged("POSNo")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=5)>  _
        Public Property POSDate() As System.Nullable(Of Date)
            Get
                Return Me.pOSDateField
            End Get
            Set
                ' Assigning Nothing clears POSDate and still notifies listeners.
                Me.pOSDateField = value
                Me.RaisePropertyChanged("POSDate")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
        Public Property BranchId() As String
            Get
                Return Me.branchIdField
            End Get
            Set
                Me.branchIdField = value
                Me.RaisePropertyChanged("BranchId")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=7)>  _
        Public Property EntryUser() As String
            Get
                Return Me.entryUserField
            End Get
            Set
                Me.entryUserField = value
                Me.RaisePropertyChanged("EntryUser")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=8)>  _
        Public Property EntryDate() As System.Nullable(Of Date)
            Get
                Return Me.entryDateField
            End Get
            Set
                Me.entryDateField = value
                Me.RaisePropertyChanged("EntryDate")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=9)>  _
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
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=10)>  _
        Public Property UpdateDate() As System.Nullable(Of Date)
            Get
                Return Me.updateDateField
            End Get
            Set
                Me.updateDateField = value
                ' UpdateDate closes the sequence at Order 10; a new M_Coupon property needs its
                ' own Order value to keep serialization valid.
                Me.RaisePropertyChanged("UpdateDate")
            End Set
        End Property
    End Class
End Namespace
