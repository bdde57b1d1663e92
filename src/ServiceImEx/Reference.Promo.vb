Option Strict On
Option Explicit On


Namespace ServiceImEx
    
    ''' <summary>
    ''' Root object for one promotion: a single header row and seventeen row arrays, written by
    ''' XmlSerializer in the sequence 0 to 17 set on each property. It derives from Object rather
    ''' than EntityObject, so it declares its own PropertyChanged event and raise method.
    ''' DebuggerStepThrough makes the debugger step over these getters and setters instead of into
    ''' them. The namespace set in XmlType applies to the elements this type writes, so a reader
    ''' must use the same namespace to match them.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class PromoData
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' This is a single element, not an array. It has no IsNullable, so a Nothing header is
        ''' left out of the XML entirely, and a receiver then gets Nothing for header.
        ''' </summary>
        Private headerField As T_Promo
        
        ''' <summary>
        ''' All seventeen array fields start as Nothing because the class declares no constructor
        ''' and no initializers. For Each over Nothing throws NullReferenceException, so code that
        ''' walks these arrays checks for Nothing first.
        ''' </summary>
        Private branchesField() As T_PromoBranch
        
        ''' <summary>
        ''' Coupon group rows pair a PromoNo with a CouponGroupID and the update fields. Nothing
        ''' here removes duplicates, so the array can hold the same pair twice.
        ''' </summary>
        Private couponGroupsField() As T_PromoCouponGroup
        
        ''' <summary>
        ''' limits, memberLimits and memberGroupLimits are three separate arrays with three separate
        ''' row types. A member's limit row never lands in limits, and this class neither merges nor
        ''' cross-checks the three lists.
        ''' </summary>
        Private limitsField() As T_PromoLimit
        
        ''' <summary>
        ''' Each row carries MemberID beside PromoNo. Several rows for one member can coexist here,
        ''' because nothing in this class keys or de-duplicates the array.
        ''' </summary>
        Private memberLimitsField() As T_PromoMemberLimit
        
        ''' <summary>
        ''' The rows are of type T_PromoGroupMemberLimit, whose word order differs from this
        ''' property's name. Child elements take the type name, so the wrapper is memberGroupLimits
        ''' while each child is T_PromoGroupMemberLimit.
        ''' </summary>
        Private memberGroupLimitsField() As T_PromoGroupMemberLimit
        
        ''' <summary>
        ''' The property name says percents, but the row type is T_PromoDiscount and its rate is
        ''' held in DiscountRate. The wrapper element is discountPercents and each child element is
        ''' T_PromoDiscount.
        ''' </summary>
        Private discountPercentsField() As T_PromoDiscount
        
        ''' <summary>
        ''' T_PromoDiscountAmount rows are kept in an array separate from discountPercents. One
        ''' PromoData can carry both lists at once, and this class does nothing to prevent or
        ''' reconcile that.
        ''' </summary>
        Private discountAmountsField() As T_PromoDiscountAmount
        
        ''' <summary>
        ''' bundlings and bundlingDetails are two flat arrays, not parents holding children. This
        ''' class keeps no link between an entry in one array and entries in the other.
        ''' </summary>
        Private bundlingsField() As T_PromoBundling
        
        Private bundlingDetailsField() As T_PromoBundlingDetail
        
        ''' <summary>
        ''' buyItems and getItems hold T_PromoItemBuy and T_PromoItemGet rows, and buyItemGroups and
        ''' getItemGroups hold the group row types. Each of the four arrays is written under its own
        ''' wrapper, at Order 10 through 13.
        ''' </summary>
        Private buyItemsField() As T_PromoItemBuy
        
        Private getItemsField() As T_PromoItemGet
        
        Private buyItemGroupsField() As T_PromoItemGroupBuy
        
        Private getItemGroupsField() As T_PromoItemGroupGet
        
        ''' <summary>
        ''' multiLevels and multiLevelDetails follow the same flat pattern as the bundling pair.
        ''' They are two independent arrays at Order 14 and 15.
        ''' </summary>
        Private multiLevelsField() As T_PromoMultiLevelPrice
        
        Private multiLevelDetailsField() As T_PromoMultiLevelPriceDet
        
        ''' <summary>
        ''' purchases holds T_PromoPurchase rows and purchaseDetails holds T_PromoPurchaseSpecPrice
        ''' rows. Each wrapper is named after its property, while each child is named after its row
        ''' type.
        ''' </summary>
        Private purchasesField() As T_PromoPurchase
        
        Private purchaseDetailsField() As T_PromoPurchaseSpecPrice
        
        ''' <summary>
        ''' Order fixes the position of each element in the written XML. Once any member of a class
        ''' has an Order, XmlSerializer requires one on every element member. Without it, building
        ''' the serializer fails with InvalidOperationException, so any new property needs its own
        ''' unique Order. Element names come from the property names and are case-sensitive:
        ''' renaming header to Header changes the XML.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property header() As T_Promo
            Get
                ' Returns the held reference without copying. Code such as data.header.PromoNo =
                ' value goes through the T_Promo setter rather than this one, so no header event
                ' is raised on PromoData.
                Return Me.headerField
            End Get
            Set
                ' Assigning here only stores the reference. The object that was assigned is the
                ' one held, so later changes made through that reference show up in header.
                Me.headerField = value
                ' Assigning Nothing also raises the event, and a later write then leaves the
                ' header element out.
                Me.RaisePropertyChanged("header")
            End Set
        End Property
        
        ''' <summary>
        ''' Each array is written as a wrapper element with one child per entry, and each child is
        ''' named after the entry type, for example a branches element holding T_PromoBranch
        ''' children. A Nothing array writes no wrapper at all. A zero-length array writes an empty
        ''' wrapper. On read, a missing wrapper leaves Nothing and an empty one gives a zero-length
        ''' array, so "not sent" and "sent empty" stay distinct.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=1)>  _
        Public Property branches() As T_PromoBranch()
            Get
                ' Returns the live array, not a copy. data.branches(0) = other replaces an entry
                ' in place with no event raised, so code that needs notification builds a new
                ' array and assigns it.
                Return Me.branchesField
            End Get
            Set
                ' Only the array reference is stored. Changing an element inside the array, or one
                ' of its entries, does not go through this setter and raises no event for
                ' branches.
                Me.branchesField = value
                ' ReDim Preserve data.branches(2) reads the array through the getter, copies it
                ' into a new three-slot array and writes that back through this setter, so it does
                ' raise the event. Starting from two entries, the third slot is Nothing.
                Me.RaisePropertyChanged("branches")
            End Set
        End Property
        
        ''' <summary>
        ''' couponGroups is second in the sequence. Its wrapper follows branches in the XML, and it
        ''' stays in that position even when branches is Nothing and writes no wrapper.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=2)>  _
        Public Property couponGroups() As T_PromoCouponGroup()
            Get
                Return Me.couponGroupsField
            End Get
            Set
                Me.couponGroupsField = value
                Me.RaisePropertyChanged("couponGroups")
            End Set
        End Property
        
        ''' <summary>
        ''' Appending a new array at Order 18 needs no other change. Placing one in the middle of
        ''' the sequence means shifting the later Order values so that none repeat.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=3)>  _
        Public Property limits() As T_PromoLimit()
            Get
                Return Me.limitsField
            End Get
            Set
                Me.limitsField = value
                Me.RaisePropertyChanged("limits")
            End Set
        End Property
        
        ''' <summary>
        ''' Order 4 writes member limits after the plain limits and before the group-member limits,
        ''' matching the field order above.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=4)>  _
        Public Property memberLimits() As T_PromoMemberLimit()
            Get
                Return Me.memberLimitsField
            End Get
            Set
                Me.memberLimitsField = value
                Me.RaisePropertyChanged("memberLimits")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlArrayAttribute(Order:=5)>  _
        Public Property memberGroupLimits() As T_PromoGroupMemberLimit()
            Get
                Return Me.memberGroupLimitsField
            End Get
            Set
                Me.memberGroupLimitsField = value
                Me.RaisePropertyChanged("memberGroupLimits")
            End Set
        End Property
        
        ''' <summary>
        ''' Order 6 and 7 keep percent rows ahead of amount rows in the XML. That order holds
        ''' whichever of the two properties was assigned first.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=6)>  _
        Public Property discountPercents() As T_PromoDiscount()
            Get
                Return Me.discountPercentsField
            End Get
            Set
                Me.discountPercentsField = value
                Me.RaisePropertyChanged("discountPercents")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlArrayAttribute(Order:=7)>  _
        Public Property discountAmounts() As T_PromoDiscountAmount()
            Get
                Return Me.discountAmountsField
            End Get
            Set
                Me.discountAmountsField = value
                Me.RaisePropertyChanged("discountAmounts")
            End Set
        End Property
        
        ''' <summary>
        ''' Assigning bundlings leaves bundlingDetails untouched. Replacing one list and keeping the
        ''' other keeps whatever pairing the caller relied on only if the caller keeps it.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=8)>  _
        Public Property bundlings() As T_PromoBundling()
            Get
                Return Me.bundlingsField
            End Get
            Set
                Me.bundlingsField = value
                Me.RaisePropertyChanged("bundlings")
            End Set
        End Property
        
        ''' <summary>
        ''' Order 9 places the detail wrapper directly after bundlings, so a reader meets the parent
        ''' list and then the detail list.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=9)>  _
        Public Property bundlingDetails() As T_PromoBundlingDetail()
            Get
                Return Me.bundlingDetailsField
            End Get
            Set
                Me.bundlingDetailsField = value
                Me.RaisePropertyChanged("bundlingDetails")
            End Set
        End Property
        
        ''' <summary>
        ''' Buy rows are written before get rows because buyItems has Order 10 and getItems has
        ''' Order 11. A reader matching elements in sequence must follow the same order.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=10)>  _
        Public Property buyItems() As T_PromoItemBuy()
            Get
                Return Me.buyItemsField
            End Get
            Set
                Me.buyItemsField = value
                Me.RaisePropertyChanged("buyItems")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlArrayAttribute(Order:=11)>  _
        Public Property getItems() As T_PromoItemGet()
            Get
                Return Me.getItemsField
            End Get
            Set
                Me.getItemsField = value
                Me.RaisePropertyChanged("getItems")
            End Set
        End Property
        
        ''' <summary>
        ''' Group lists follow both item lists, so the XML carries buyItems, getItems, buyItemGroups
        ''' and then getItemGroups, not buy items and buy groups together.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=12)>  _
        Public Property buyItemGroups() As T_PromoItemGroupBuy()
            Get
                Return Me.buyItemGroupsField
            End Get
            Set
                Me.buyItemGroupsField = value
                Me.RaisePropertyChanged("buyItemGroups")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlArrayAttribute(Order:=13)>  _
        Public Property getItemGroups() As T_PromoItemGroupGet()
            Get
                Return Me.getItemGroupsField
            End Get
            Set
                Me.getItemGroupsField = value
                Me.RaisePropertyChanged("getItemGroups")
            End Set
        End Property
        
        ''' <summary>
        ''' multiLevels at Order 14 precedes its detail array at Order 15. Nothing in this setter
        ''' checks the detail array against it.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=14)>  _
        Public Property multiLevels() As T_PromoMultiLevelPrice()
            Get
                Return Me.multiLevelsField
            End Get
            Set
                Me.multiLevelsField = value
                Me.RaisePropertyChanged("multiLevels")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlArrayAttribute(Order:=15)>  _
        Public Property multiLevelDetails() As T_PromoMultiLevelPriceDet()
            Get
                Return Me.multiLevelDetailsField
            End Get
            Set
                Me.multiLevelDetailsField = value
                Me.RaisePropertyChanged("multiLevelDetails")
            End Set
        End Property
        
        ''' <summary>
        ''' The purchases pair closes the sequence at Order 16 and 17, after every item and price
        ''' list.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=16)>  _
        Public Property purchases() As T_PromoPurchase()
            Get
                Return Me.purchasesField
            End Get
            Set
                Me.purchasesField = value
                Me.RaisePropertyChanged("purchases")
            End Set
        End Property
        
        ''' <summary>
        ''' purchaseDetails is last at Order 17, so its wrapper is the final child of PromoData. A
        ''' member meant to follow it takes Order 18.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=17)>  _
        Public Property purchaseDetails() As T_PromoPurchaseSpecPrice()
            Get
                Return Me.purchaseDetailsField
            End Get
            Set
                Me.purchaseDetailsField = value
                Me.RaisePropertyChanged("purchaseDetails")
            End Set
        End Property
        
        ''' <summary>
        ''' The event is declared here because PromoData derives directly from Object. The row
        ''' classes below raise their events through RaisePropertyChanged inherited from
        ''' EntityObject.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Every setter in this file calls this after storing the new value, so a handler that
        ''' reads the property back sees the new value. There is no equality check. Assigning the
        ''' same value again still raises the event. Deserialization also goes through the setters,
        ''' so a read raises the event once for each member it fills.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' RaiseEvent does nothing when no handler is attached. The name passed in must match
            ' the property name exactly, including case. If a property is renamed and its string
            ' is not, listeners that filter on the name never see the change.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Header row of a promotion, held by PromoData.header. It inherits EntityObject, and each
    ''' setter calls RaisePropertyChanged from that base after storing the value. Its 22 members are
    ''' written at Order 0 to 21. The strings are left out when Nothing, while the nullable dates,
    ''' the seven day values and MaksimalKelipatan are always written.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class T_Promo
        Inherits EntityObject
        
        ''' <summary>
        ''' PromoNo also appears on every row type below. These classes never compare it with the
        ''' header's PromoNo, so rows carrying another number serialize without complaint.
        ''' </summary>
        Private promoNoField As String
        
        ''' <summary>
        ''' PromoName and PromoStructName are plain strings with no length or content checks. Any
        ''' text assigned is serialized as given, with XML escaping applied by the writer.
        ''' </summary>
        Private promoNameField As String
        
        Private promoStructNameField As String
        
        ''' <summary>
        ''' Nothing here checks that EffectiveDateFrom comes before EffectiveDateTo. A header with
        ''' From later than To is stored and serialized unchanged.
        ''' </summary>
        Private effectiveDateFromField As System.Nullable(Of Date)
        
        Private effectiveDateToField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' The time bounds are separate from the date bounds, so a window travels as four
        ''' independent values. Any combining of date and time happens in the calling code.
        ''' </summary>
        Private effectiveTimeFromField As System.Nullable(Of Date)
        
        Private effectiveTimeToField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' Each day is a nullable Short, so any value from -32768 to 32767, or Nothing, is accepted
        ''' and written unchanged. This class does not restrict the values further.
        ''' </summary>
        Private sundayField As System.Nullable(Of Short)
        
        Private mondayField As System.Nullable(Of Short)
        
        Private tuesdayField As System.Nullable(Of Short)
        
        Private wednesdayField As System.Nullable(Of Short)
        
        Private thursdayField As System.Nullable(Of Short)
        
        Private fridayField As System.Nullable(Of Short)
        
        Private saturdayField As System.Nullable(Of Short)
        
        Private maksimalKelipatanField As System.Nullable(Of Double)
        
        Private remarkField As String
        
        ''' <summary>
        ''' ZoneID and GroupMemberID are plain strings on the header. T_PromoGroupMemberLimit rows
        ''' carry their own GroupMemberID, and nothing here checks one against the other.
        ''' </summary>
        Private zoneIDField As String
        
        Private groupMemberIDField As String
        
        ''' <summary>
        ''' The entry and update pairs are never filled in automatically; they hold whatever the
        ''' caller assigns. A user string left Nothing is omitted, while the date beside it is
        ''' written as xsi:nil.
        ''' </summary>
        Private entryUserField As String
        
        Private entryDateField As System.Nullable(Of Date)
        
        Private updateUserField As String
        
        Private updateDateField As System.Nullable(Of Date)
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property PromoNo() As String
            Get
                ' PromoNo has Order 0, so it is the first child inside the header element.
                Return Me.promoNoField
            End Get
            Set
                Me.promoNoField = value
                Me.RaisePropertyChanged("PromoNo")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property PromoName() As String
            Get
                Return Me.promoNameField
            End Get
            Set
                Me.promoNameField = value
                Me.RaisePropertyChanged("PromoName")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property PromoStructName() As String
            Get
                Return Me.promoStructNameField
            End Get
            Set
                Me.promoStructNameField = value
                Me.RaisePropertyChanged("PromoStructName")
            End Set
        End Property
        
        ''' <summary>
        ''' With IsNullable:=true, a Nothing value is written as an element marked xsi:nil="true"
        ''' instead of being dropped, so this element is present in every serialized T_Promo.
        ''' Reading xsi:nil back yields Nothing. Check HasValue before using .Value, which throws
        ''' InvalidOperationException when the value is Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=3)>  _
        Public Property EffectiveDateFrom() As System.Nullable(Of Date)
            Get
                Return Me.effectiveDateFromField
            End Get
            Set
                ' EffectiveDateFrom is also a property name on the branch and discount rows. A
                ' listener attached to several objects must check the sender to tell which one
                ' changed.
                Me.effectiveDateFromField = value
                Me.RaisePropertyChanged("EffectiveDateFrom")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=4)>  _
        Public Property EffectiveDateTo() As System.Nullable(Of Date)
            Get
                Return Me.effectiveDateToField
            End Get
            Set
                Me.effectiveDateToField = value
                Me.RaisePropertyChanged("EffectiveDateTo")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=5)>  _
        Public Property EffectiveTimeFrom() As System.Nullable(Of Date)
            Get
                ' EffectiveTimeFrom later than EffectiveTimeTo is accepted, for example 22:00 to
                ' 02:00. Whether that means a window across midnight is not decided anywhere in
                ' this class.
                Return Me.effectiveTimeFromField
            End Get
            Set
                Me.effectiveTimeFromField = value
                Me.RaisePropertyChanged("EffectiveTimeFrom")
            End Set
        End Property
        
        ''' <summary>
        ''' The time bounds are typed as Date, so each is written as a full xs:dateTime with a date
        ''' part, not as an xs:time. Code that compares only times has to take the time-of-day
        ''' portion out itself.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=6)>  _
        Public Property EffectiveTimeTo() As System.Nullable(Of Date)
            Get
                Return Me.effectiveTimeToField
            End Get
            Set
                Me.effectiveTimeToField = value
                Me.RaisePropertyChanged("EffectiveTimeTo")
            End Set
        End Property
        
        ''' <summary>
        ''' The seven day members are nullable Shorts at Order 7 through 13, Sunday first. Because
        ''' they are nullable elements, all seven are always written, with xsi:nil for the ones that
        ''' are Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=7)>  _
        Public Property Sunday() As System.Nullable(Of Short)
            Get
                ' Reading Sunday.Value when Sunday is Nothing throws. GetValueOrDefault() returns
                ' 0 instead, but that 0 cannot be told apart from an explicit 0.
                Return Me.sundayField
            End Get
            Set
                Me.sundayField = value
                Me.RaisePropertyChanged("Sunday")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=8)>  _
        Public Property Monday() As System.Nullable(Of Short)
            Get
                Return Me.mondayField
            End Get
            Set
                Me.mondayField = value
                Me.RaisePropertyChanged("Monday")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=9)>  _
        Public Property Tuesday() As System.Nullable(Of Short)
            Get
                Return Me.tuesdayField
            End Get
            Set
                Me.tuesdayField = value
                Me.RaisePropertyChanged("Tuesday")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=10)>  _
        Public Property Wednesday() As System.Nullable(Of Short)
            Get
                Return Me.wednesdayField
            End Get
            Set
                Me.wednesdayField = value
                Me.RaisePropertyChanged("Wednesday")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=11)>  _
        Public Property Thursday() As System.Nullable(Of Short)
            Get
                Return Me.thursdayField
            End Get
            Set
                Me.thursdayField = value
                Me.RaisePropertyChanged("Thursday")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=12)>  _
        Public Property Friday() As System.Nullable(Of Short)
            Get
                Return Me.fridayField
            End Get
            Set
                Me.fridayField = value
                Me.RaisePropertyChanged("Friday")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=13)>  _
        Public Property Saturday() As System.Nullable(Of Short)
            Get
                Return Me.saturdayField
            End Get
            Set
                Me.saturdayField = value
                Me.RaisePropertyChanged("Saturday")
            End Set
        End Property
        
        ''' <summary>
        ''' This is a nullable Double, so Nothing (written as xsi:nil) and 0 are different values in
        ''' the XML.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=14)>  _
        Public Property MaksimalKelipatan() As System.Nullable(Of Double)
            Get
                Return Me.maksimalKelipatanField
            End Get
            Set
                ' MaksimalKelipatan takes any Double, including negative values and fractions such
                ' as 2.5. Nothing here rounds or bounds the value before it is stored.
                Me.maksimalKelipatanField = value
                Me.RaisePropertyChanged("MaksimalKelipatan")
            End Set
        End Property
        
        ''' <summary>
        ''' String members here have no IsNullable. A Nothing string is left out of the XML, while
        ''' an empty string writes an empty element. On read, an empty element gives an empty
        ''' string, not Nothing, so Nothing and "" do not always survive a round trip as sent.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=15)>  _
        Public Property Remark() As String
            Get
                Return Me.remarkField
            End Get
            Set
                Me.remarkField = value
                Me.RaisePropertyChanged("Remark")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=16)>  _
        Public Property ZoneID() As String
            Get
                Return Me.zoneIDField
            End Get
            Set
                Me.zoneIDField = value
                Me.RaisePropertyChanged("ZoneID")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=17)>  _
        Public Property GroupMemberID() As String
            Get
                Return Me.groupMemberIDField
            End Get
            Set
                Me.groupMemberIDField = value
                Me.RaisePropertyChanged("GroupMemberID")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=18)>  _
        Public Property EntryUser() As String
            Get
                Return Me.entryUserField
            End Get
            Set
                Me.entryUserField = value
                Me.RaisePropertyChanged("EntryUser")
            End Set
        End Property
        
        ''' <summary>
        ''' EntryDate is nullable with IsNullable, while EntryUser beside it is a plain string. A
        ''' header with both unset therefore writes an xsi:nil EntryDate and no EntryUser element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=19)>  _
        Public Property EntryDate() As System.Nullable(Of Date)
            Get
                Return Me.entryDateField
            End Get
            Set
                Me.entryDateField = value
                Me.RaisePropertyChanged("EntryDate")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=20)>  _
        Public Property UpdateUser() As String
            Get
                Return Me.updateUserField
            End Get
            Set
                Me.updateUserField = value
                Me.RaisePropertyChanged("UpdateUser")
            End Set
        End Property
        
        ''' <summary>
        ''' UpdateUser at Order 20 and UpdateDate at Order 21 close the header. A header read from
        ''' XML that lacked UpdateUser keeps Nothing for it.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=21)>  _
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
    
    ''' <summary>
    ''' One branch entry of a promotion, pairing PromoNo with BranchID and carrying its own
    ''' effective window. Its eight members are written at Order 0 to 7, with PromoNo and BranchID
    ''' first. The window is independent of the header's, and nothing in these classes narrows one
    ''' by the other.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class T_PromoBranch
        Inherits EntityObject
        
        Private promoNoField As String
        
        ''' <summary>
        ''' Several rows in branches may share one BranchID, because nothing here rejects
        ''' duplicates.
        ''' </summary>
        Private branchIDField As String
        
        ''' <summary>
        ''' No code keeps this window inside the header's window or keeps From before To.
        ''' </summary>
        Private effectiveDateFromField As System.Nullable(Of Date)
        
        Private effectiveDateToField As System.Nullable(Of Date)
        
        Private effectiveTimeFromField As System.Nullable(Of Date)
        
        Private effectiveTimeToField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' This row has update fields but no entry fields, unlike the header.
        ''' </summary>
        Private updateUserField As String
        
        Private updateDateField As System.Nullable(Of Date)
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property PromoNo() As String
            Get
                Return Me.promoNoField
            End Get
            Set
                Me.promoNoField = value
                Me.RaisePropertyChanged("PromoNo")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property BranchID() As String
            Get
                Return Me.branchIDField
            End Get
            Set
                Me.branchIDField = value
                Me.RaisePropertyChanged("BranchID")
            End Set
        End Property
        
        ''' <summary>
        ''' Each bound is written as xsi:nil when Nothing, so all four window elements always appear
        ''' in the row.
        ''' </summary>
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
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
        Public Property UpdateUser() As String
            Get
                Return Me.updateUserField
            End Get
            Set
                Me.updateUserField = value
                Me.RaisePropertyChanged("UpdateUser")
            End Set
        End Property
        
        ''' <summary>
        ''' UpdateDate at Order 7 is the last element of a branch row.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=7)>  _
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
    
    ''' <summary>
    ''' Link row with four members at Order 0 to 3: the promotion number, a coupon group ID and the
    ''' update pair. It has no date or time window of its own.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class T_PromoCouponGroup
        Inherits EntityObject
        
        Private promoNoField As String
        
        ''' <summary>
        ''' A Nothing CouponGroupID leaves its element out, so a row read back can have PromoNo set
        ''' and no coupon group.
        ''' </summary>
        Private couponGroupIDField As String
        
        Private updateUserField As String
        
        Private updateDateField As System.Nullable(Of Date)
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property PromoNo() As String
            Get
                Return Me.promoNoField
            End Get
            Set
                Me.promoNoField = value
                Me.RaisePropertyChanged("PromoNo")
            End Set
        End Property
        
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
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property UpdateUser() As String
            Get
                Return Me.updateUserField
            End Get
            Set
                Me.updateUserField = value
                Me.RaisePropertyChanged("UpdateUser")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=3)>  _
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
    
    ''' <summary>
    ''' Limit row for a promotion with six members at Order 0 to 5. PromoLimit and PromoCount are
    ''' plain Integers, followed by the update pair and RefNo. Nothing compares PromoCount with
    ''' PromoLimit, so a count above the limit, or a negative value, is stored and written as given.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class T_PromoLimit
        Inherits EntityObject
        
        Private promoNoField As String
        
        ''' <summary>
        ''' A non-nullable Integer is always written. If the element is missing on read, the field
        ''' stays 0. A receiver cannot tell a limit that was never sent from a limit of 0.
        ''' </summary>
        Private promoLimitField As Integer
        
        ''' <summary>
        ''' A new T_PromoLimit starts with PromoCount 0 because Integer fields default to 0. An
        ''' untouched row therefore writes a PromoCount element containing 0.
        ''' </summary>
        Private promoCountField As Integer
        
        Private updateUserField As String
        
        Private updateDateField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' RefNo sits last at Order 5, after the update fields, and the same is true on the member
        ''' and member-group limit rows. New members inserted before it must leave the remaining
        ''' Order values unique.
        ''' </summary>
        Private refNoField As String
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property PromoNo() As String
            Get
                Return Me.promoNoField
            End Get
            Set
                Me.promoNoField = value
                Me.RaisePropertyChanged("PromoNo")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property PromoLimit() As Integer
            Get
                Return Me.promoLimitField
            End Get
            Set
                ' Under Option Strict, assigning a Long or Double here needs an explicit
                ' conversion. CInt of a value above 2147483647 throws OverflowException before
                ' this setter runs.
                Me.promoLimitField = value
                Me.RaisePropertyChanged("PromoLimit")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property PromoCount() As Integer
            Get
                Return Me.promoCountField
            End Get
            Set
                Me.promoCountField = value
                Me.RaisePropertyChanged("PromoCount")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property UpdateUser() As String
            Get
                Return Me.updateUserField
            End Get
            Set
                Me.updateUserField = value
                Me.RaisePropertyChanged("UpdateUser")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=4)>  _
        Public Property UpdateDate() As System.Nullable(Of Date)
            Get
                Return Me.updateDateField
            End Get
            Set
                Me.updateDateField = value
                Me.RaisePropertyChanged("UpdateDate")
            End Set
        End Property
        
        ''' <summary>
        ''' RefNo is a string, so Nothing leaves it out of the row's XML. It is the only member
        ''' written after UpdateDate.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
        Public Property RefNo() As String
            Get
                Return Me.refNoField
            End Get
            Set
                Me.refNoField = value
                Me.RaisePropertyChanged("RefNo")
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Per-member limit row with MemberID in the key position after PromoNo. It has seven members
    ''' at Order 0 to 6, and its limit and count are Integers.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class T_PromoMemberLimit
        Inherits EntityObject
        
        Private promoNoField As String
        
        ''' <summary>
        ''' Nothing requires MemberID to be set. A row with PromoNo and no MemberID writes no
        ''' MemberID element at all.
        ''' </summary>
        Private memberIDField As String
        
        ''' <summary>
        ''' This is a non-nullable Integer, so it is always written. If it is missing on read, it is
        ''' 0, the same as an explicit 0.
        ''' </summary>
        Private promoMemberLimitField As Integer
        
        ''' <summary>
        ''' PromoMemberCount starts at 0 in a new row and is written even when it was never
        ''' assigned.
        ''' </summary>
        Private promoMemberCountField As Integer
        
        Private updateUserField As String
        
        Private updateDateField As System.Nullable(Of Date)
        
        Private refNoField As String
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property PromoNo() As String
            Get
                Return Me.promoNoField
            End Get
            Set
                Me.promoNoField = value
                Me.RaisePropertyChanged("PromoNo")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property MemberID() As String
            Get
                Return Me.memberIDField
            End Get
            Set
                Me.memberIDField = value
                Me.RaisePropertyChanged("MemberID")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property PromoMemberLimit() As Integer
            Get
                Return Me.promoMemberLimitField
            End Get
            Set
                Me.promoMemberLimitField = value
                Me.RaisePropertyChanged("PromoMemberLimit")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property PromoMemberCount() As Integer
            Get
                Return Me.promoMemberCountField
            End Get
            Set
                Me.promoMemberCountField = value
                Me.RaisePropertyChanged("PromoMemberCount")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property UpdateUser() As String
            Get
                Return Me.updateUserField
            End Get
            Set
                Me.updateUserField = value
                Me.RaisePropertyChanged("UpdateUser")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=5)>  _
        Public Property UpdateDate() As System.Nullable(Of Date)
            Get
                Return Me.updateDateField
            End Get
            Set
                Me.updateDateField = value
                Me.RaisePropertyChanged("UpdateDate")
            End Set
        End Property
        
        ''' <summary>
        ''' RefNo has the same shape as T_PromoLimit.RefNo. It sits at Order 6 here because MemberID
        ''' takes Order 1 and pushes the later members down one place.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
        Public Property RefNo() As String
            Get
                Return Me.refNoField
            End Get
            Set
                Me.refNoField = value
                Me.RaisePropertyChanged("RefNo")
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Group-member limit row with GroupMemberID at Order 1. Its other members line up with
    ''' T_PromoMemberLimit one for one. The two types share no interface here, so code handling both
    ''' reads each through its own property names.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class T_PromoGroupMemberLimit
        Inherits EntityObject
        
        Private promoNoField As String
        
        Private groupMemberIDField As String
        
        ''' <summary>
        ''' PromoGroupMemberLimit and PromoGroupMemberCount default to 0 and are always written. A
        ''' missing element on read leaves 0, which matches an explicit 0.
        ''' </summary>
        Private promoGroupMemberLimitField As Integer
        
        Private promoGroupMemberCountField As Integer
        
        Private updateUserField As String
        
        Private updateDateField As System.Nullable(Of Date)
        
        Private refNoField As String
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property PromoNo() As String
            Get
                Return Me.promoNoField
            End Get
            Set
                Me.promoNoField = value
                Me.RaisePropertyChanged("PromoNo")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property GroupMemberID() As String
            Get
                Return Me.groupMemberIDField
            End Get
            Set
                Me.groupMemberIDField = value
                Me.RaisePropertyChanged("GroupMemberID")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property PromoGroupMemberLimit() As Integer
            Get
                Return Me.promoGroupMemberLimitField
            End Get
            Set
                Me.promoGroupMemberLimitField = value
                Me.RaisePropertyChanged("PromoGroupMemberLimit")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property PromoGroupMemberCount() As Integer
            Get
                Return Me.promoGroupMemberCountField
            End Get
            Set
                Me.promoGroupMemberCountField = value
                Me.RaisePropertyChanged("PromoGroupMemberCount")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property UpdateUser() As String
            Get
                Return Me.updateUserField
            End Get
            Set
                Me.updateUserField = value
                Me.RaisePropertyChanged("UpdateUser")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=5)>  _
        Public Property UpdateDate() As System.Nullable(Of Date)
            Get
                Return Me.updateDateField
            End Get
            Set
                Me.updateDateField = value
                Me.RaisePropertyChanged("UpdateDate")
            End Set
        End Property
        
        ''' <summary>
        ''' RefNo at Order 6 is again the final element, after the update pair.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
        Public Property RefNo() As String
            Get
                Return Me.refNoField
            End Get
            Set
                Me.refNoField = value
                Me.RaisePropertyChanged("RefNo")
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Discount row with its own date and time window, an item, a quantity and a DiscountRate:
    ''' thirteen members at Order 0 to 12. Unlike the other row types, DetailNo comes before
    ''' PromoNo, so the first child element is DetailNo and PromoNo is second.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class T_PromoDiscount
        Inherits EntityObject
        
        ''' <summary>
        ''' DetailNo is a non-nullable Integer. Rows that arrive without the element all read back
        ''' as DetailNo 0, so it cannot tell those rows apart.
        ''' </summary>
        Private detailNoField As Integer
        
        Private promoNoField As String
        
        ''' <summary>
        ''' The window bounds belong to each row, so two discount rows for the same ItemID can carry
        ''' different windows. Choosing between overlapping rows is left to the caller.
        ''' </summary>
        Private effectiveDateFromField As System.Nullable(Of Date)
        
        Private effectiveDateToField As System.Nullable(Of Date)
        
        Private effectiveTimeFromField As System.Nullable(Of Date)
        
        Private effectiveTimeToField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' The item is identified by ItemID. ItemName and UOM travel alongside it, but nothing here
        ''' checks them against ItemID.
        ''' </summary>
        Private itemIDField As String
        
        Private itemNameField As String
        
        Private uOMField As String
        
        ''' <summary>
        ''' Qty and DiscountRate are independent nullable Doubles. Nothing checks that the rate
        ''' falls in any range or that Qty is positive, so 150 or -5 is written as given.
        ''' </summary>
        Private qtyField As System.Nullable(Of Double)
        
        Private discountRateField As System.Nullable(Of Double)
        
        Private updateUserField As String
        
        Private updateDateField As System.Nullable(Of Date)
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property DetailNo() As Integer
            Get
                Return Me.detailNoField
            End Get
            Set
                ' Several rows may share a DetailNo because nothing here enforces uniqueness
                ' across the discountPercents array.
                Me.detailNoField = value
                Me.RaisePropertyChanged("DetailNo")
            End Set
        End Property
        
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
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
        Public Property ItemID() As String
            Get
                Return Me.itemIDField
            End Get
            Set
                ' Setting ItemID leaves ItemName and UOM as they were. A row re-pointed at another
                ' item keeps the old name and unit until those are assigned too.
                Me.itemIDField = value
                Me.RaisePropertyChanged("ItemID")
            End Set
        End Property
        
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
        
        ''' <summary>
        ''' The element name is UOM in upper case, taken from the property name. The backing field's
        ''' lower-case u does not affect the XML.
        ''' </summary>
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
        
        ''' <summary>
        ''' Qty is also a nullable Double. Nothing and 0 are different values here, and .Value
        ''' throws when Qty is Nothing.
        ''' </summary>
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
        
        ''' <summary>
        ''' A Nothing DiscountRate is written as xsi:nil and reads back as Nothing, which is
        ''' distinct from a rate of 0. Check HasValue before using the value.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=10)>  _
        Public Property DiscountRate() As System.Nullable(Of Double)
            Get
                Return Me.discountRateField
            End Get
            Set
                Me.discountRateField = value
                Me.RaisePropertyChanged("DiscountRate")
            End Set
        End Property
        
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
        
        ''' <summary>
        ''' UpdateDate at Order 12 is the last element of a discount row.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=12)>  _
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
    
End Namespace
