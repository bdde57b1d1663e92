' Defines the XML data shapes used to exchange price-change, zone and item-group records in the
' ServiceImEx namespace. Record classes derive from EntityObject and keep each column in a private
' field behind a public property, whose setter stores the value and then passes the property name
' to RaisePropertyChanged. Container classes (PriceChangeList, ZoneData, ZoneList, ItemGroupData)
' nest records into a header plus arrays, and declare their own PropertyChanged event.
' XmlSerializer reads and writes the public properties as elements in ascending Order, under the
' namespace named in each XmlTypeAttribute. None of the classes validates values or checks that
' related records share keys.
Namespace ServiceImEx
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Partial Public Class T_PriceChange
        Inherits EntityObject
        
        ''' <summary>
        ''' T_PriceChange holds one price-change header row; XmlSerializer ignores these private
        ''' fields and works only through the public properties below, while SerializableAttribute
        ''' makes binary serialization copy the fields themselves.
        ''' </summary>
        Private priceChangeNoField As String
        
        ''' <summary>
        ''' PriceChangeDate and EffectiveDate are plain Date, so they can never be absent: an unset
        ''' value is Date's default and is still written as an element.
        ''' </summary>
        Private priceChangeDateField As Date
        
        Private effectiveDateField As Date
        
        Private entryUserField As String
        
        ''' <summary>
        ''' Nullable dates keep "not set" (Nothing) apart from any real date; together with
        ''' IsNullable on their properties, that state survives a round trip as a nil element.
        ''' </summary>
        Private entryDateField As System.Nullable(Of Date)
        
        Private updateUserField As String
        
        Private updateDateField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' StsPosted is a nullable Short, so Nothing and 0 are different states here; no meaning is
        ''' attached to its values in this class.
        ''' </summary>
        Private stsPostedField As System.Nullable(Of Short)
        
        Private postedUserField As String
        
        Private postedDateField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' ExportedFileNo and UploadDateTime recur with the same types in M_BranchZone and
        ''' I_ItemZone, so a change to their type here usually means matching changes there.
        ''' </summary>
        Private exportedFileNoField As String
        
        Private uploadDateTimeField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' Order values fix the element sequence; XmlSerializer requires Order on every serialized
        ''' member once any member has it, and otherwise throws InvalidOperationException when the
        ''' serializer is built, so a new property needs the next free Order.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property PriceChangeNo() As String
            Get
                Return Me.priceChangeNoField
            End Get
            Set
                ' Storing before notifying means a handler that reads PriceChangeNo inside its
                ' callback already sees the new value; swapping these two lines would hand it the
                ' old one.
                Me.priceChangeNoField = value
                ' The name is a literal, so renaming the property without changing this string
                ' leaves listeners watching the old name; there is also no equality check, so
                ' assigning the same value still notifies.
                Me.RaisePropertyChanged("PriceChangeNo")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property PriceChangeDate() As Date
            Get
                Return Me.priceChangeDateField
            End Get
            Set
                ' Date is a value type, so the value passed in is stored as is and later changes
                ' elsewhere cannot alter it.
                Me.priceChangeDateField = value
                Me.RaisePropertyChanged("PriceChangeDate")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property EffectiveDate() As Date
            Get
                Return Me.effectiveDateField
            End Get
            Set
                Me.effectiveDateField = value
                Me.RaisePropertyChanged("EffectiveDate")
            End Set
        End Property
        
        ''' <summary>
        ''' String properties without IsNullable are left out of the XML when Nothing, and a missing
        ''' element on read leaves the field Nothing, so an empty string and Nothing stay distinct.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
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
        ''' IsNullable:=true writes Nothing as an element marked xsi:nil rather than dropping it,
        ''' and reading a nil element gives back Nothing instead of a default date.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=4)>  _
        Public Property EntryDate() As System.Nullable(Of Date)
            Get
                Return Me.entryDateField
            End Get
            Set
                Me.entryDateField = value
                Me.RaisePropertyChanged("EntryDate")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
        Public Property UpdateUser() As String
            Get
                Return Me.updateUserField
            End Get
            Set
                Me.updateUserField = value
                Me.RaisePropertyChanged("UpdateUser")
            End Set
        End Property
        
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
        
        ''' <summary>
        ''' Unlike StsSO and StsPO in I_ItemZone, this status can be sent as nil; callers comparing
        ''' it must handle HasValue = False before reading Value.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=7)>  _
        Public Property StsPosted() As System.Nullable(Of Short)
            Get
                Return Me.stsPostedField
            End Get
            Set
                Me.stsPostedField = value
                Me.RaisePropertyChanged("StsPosted")
            End Set
        End Property
        
        ''' <summary>
        ''' PostedUser and PostedDate are independent properties; nothing here keeps them consistent
        ''' with StsPosted, so a poster may be set while the status is still Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=8)>  _
        Public Property PostedUser() As String
            Get
                Return Me.postedUserField
            End Get
            Set
                Me.postedUserField = value
                Me.RaisePropertyChanged("PostedUser")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=9)>  _
        Public Property PostedDate() As System.Nullable(Of Date)
            Get
                Return Me.postedDateField
            End Get
            Set
                Me.postedDateField = value
                Me.RaisePropertyChanged("PostedDate")
            End Set
        End Property
        
        ''' <summary>
        ''' Plain string with no IsNullable, so Nothing here is omitted on write and read back as
        ''' Nothing.
        ''' </summary>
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
        
        ''' <summary>
        ''' Last element of the sequence at Order 11; a property added after it would take Order 12.
        ''' </summary>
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
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Partial Public Class T_PriceChangeDetail
        Inherits EntityObject
        
        ''' <summary>
        ''' T_PriceChangeDetail is one price line; PriceId is a plain Integer, so an unset id is 0
        ''' and is still written at Order 0.
        ''' </summary>
        Private priceIdField As Integer
        
        ''' <summary>
        ''' PriceChangeNo is the only value shared with T_PriceChange; the two classes hold no
        ''' object reference to each other, so tying a detail to its header is done by callers
        ''' matching these strings.
        ''' </summary>
        Private priceChangeNoField As String
        
        Private itemIdField As String
        
        ''' <summary>
        ''' The element here is ZoneId, while M_Zone writes ZoneID; XML names are case-sensitive, so
        ''' these are different elements even though they carry the same kind of key.
        ''' </summary>
        Private zoneIdField As String
        
        ''' <summary>
        ''' SellingPrice is a binary floating-point Double, so a decimal amount such as 0.1 is held
        ''' as the nearest representable value; Nothing means no price and is written as nil.
        ''' </summary>
        Private sellingPriceField As System.Nullable(Of Double)
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property PriceId() As Integer
            Get
                Return Me.priceIdField
            End Get
            Set
                Me.priceIdField = value
                Me.RaisePropertyChanged("PriceId")
            End Set
        End Property
        
        ''' <summary>
        ''' Same element name and Order position as in T_PriceChange gives no link at run time; it
        ''' only makes the two shapes easy to match by eye.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property PriceChangeNo() As String
            Get
                Return Me.priceChangeNoField
            End Get
            Set
                Me.priceChangeNoField = value
                Me.RaisePropertyChanged("PriceChangeNo")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property ItemId() As String
            Get
                Return Me.itemIdField
            End Get
            Set
                Me.itemIdField = value
                Me.RaisePropertyChanged("ItemId")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property ZoneId() As String
            Get
                Return Me.zoneIdField
            End Get
            Set
                Me.zoneIdField = value
                Me.RaisePropertyChanged("ZoneId")
            End Set
        End Property
        
        ''' <summary>
        ''' Nullable with IsNullable, so a line without a price still appears in the XML as a nil
        ''' SellingPrice element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=4)>  _
        Public Property SellingPrice() As System.Nullable(Of Double)
            Get
                Return Me.sellingPriceField
            End Get
            Set
                Me.sellingPriceField = value
                Me.RaisePropertyChanged("SellingPrice")
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' PriceChangeList does not derive from EntityObject, so it carries its own PropertyChanged
    ''' event and RaisePropertyChanged instead of inheriting them.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class PriceChangeList
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Holds whatever array reference is assigned; arrays are reference types, so the caller
        ''' and this object share the same elements.
        ''' </summary>
        Private pcField() As PriceChangeData
        
        ''' <summary>
        ''' XmlArrayAttribute writes a pc wrapper element with one child per entry; a Nothing array
        ''' is left out entirely, while an empty array is written as an empty wrapper, and reading
        ''' each form gives back Nothing or an empty array respectively.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=0)>  _
        Public Property pc() As PriceChangeData()
            Get
                Return Me.pcField
            End Get
            Set
                ' Only replacing the whole array notifies; changing an element inside the existing
                ' array raises nothing.
                Me.pcField = value
                Me.RaisePropertyChanged("pc")
            End Set
        End Property
        
        ''' <summary>
        ''' Declared here with the interface's Implements clause so binding code that casts to
        ''' INotifyPropertyChanged finds this event.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Protected, so only this class and subclasses can raise the event.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' RaiseEvent does nothing when no handler is attached, so setters run normally during
            ' deserialization before anyone has subscribed; the sender passed is always this
            ' instance.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' ZoneData bundles one zone header with its branch links and item prices; nothing checks that
    ''' branches or items carry the same zone id as the header.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class ZoneData
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' A single M_Zone written as an element at Order 0; when Nothing the element is omitted.
        ''' </summary>
        Private headerField As M_Zone
        
        ''' <summary>
        ''' Branch links for the zone as an array; its length is the count of links, and Nothing and
        ''' empty give different XML as described for PriceChangeList.pc.
        ''' </summary>
        Private branchesField() As M_BranchZone
        
        ''' <summary>
        ''' Item prices for the zone; each entry carries its own ZoneId, which callers must keep
        ''' equal to header.ZoneID since no setter here enforces it.
        ''' </summary>
        Private itemsField() As I_ItemZone
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property header() As M_Zone
            Get
                Return Me.headerField
            End Get
            Set
                Me.headerField = value
                Me.RaisePropertyChanged("header")
            End Set
        End Property
        
        ''' <summary>
        ''' Order 1 places the branches wrapper after header and before items; XmlSerializer reads
        ''' the elements in this sequence.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=1)>  _
        Public Property branches() As M_BranchZone()
            Get
                Return Me.branchesField
            End Get
            Set
                Me.branchesField = value
                Me.RaisePropertyChanged("branches")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlArrayAttribute(Order:=2)>  _
        Public Property items() As I_ItemZone()
            Get
                Return Me.itemsField
            End Get
            Set
                ' Stores the array reference and notifies "items"; a handler comparing against the
                ' old array must have kept its own reference, since the field is already
                ' overwritten here.
                Me.itemsField = value
                Me.RaisePropertyChanged("items")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Same pattern as PriceChangeList: a handler-free RaiseEvent is a no-op, and the name
        ''' passed must match a property for bindings to react.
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
    Partial Public Class M_Zone
        Inherits EntityObject
        
        ''' <summary>
        ''' M_Zone is the zone master row; note the capital "ID" in ZoneID, which makes its element
        ''' name differ from the ZoneId used by M_BranchZone, I_ItemZone and T_PriceChangeDetail.
        ''' </summary>
        Private zoneIDField As String
        
        Private zoneNameField As String
        
        Private entryUserField As String
        
        Private entryDateField As System.Nullable(Of Date)
        
        Private updateUserField As String
        
        Private updateDateField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' Active is a nullable Integer with no range check, so any integer or Nothing can be
        ''' stored and is passed through to the XML unchanged.
        ''' </summary>
        Private activeField As System.Nullable(Of Integer)
        
        ''' <summary>
        ''' The key element of the zone header, written first; when Nothing it is omitted, since
        ''' this property has no IsNullable.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property ZoneID() As String
            Get
                Return Me.zoneIDField
            End Get
            Set
                Me.zoneIDField = value
                Me.RaisePropertyChanged("ZoneID")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property ZoneName() As String
            Get
                Return Me.zoneNameField
            End Get
            Set
                Me.zoneNameField = value
                Me.RaisePropertyChanged("ZoneName")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property EntryUser() As String
            Get
                Return Me.entryUserField
            End Get
            Set
                Me.entryUserField = value
                Me.RaisePropertyChanged("EntryUser")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=3)>  _
        Public Property EntryDate() As System.Nullable(Of Date)
            Get
                Return Me.entryDateField
            End Get
            Set
                Me.entryDateField = value
                Me.RaisePropertyChanged("EntryDate")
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
        ''' Nullable with IsNullable, so a zone with no Active value is sent as a nil element rather
        ''' than as 0.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=6)>  _
        Public Property Active() As System.Nullable(Of Integer)
            Get
                Return Me.activeField
            End Get
            Set
                Me.activeField = value
                Me.RaisePropertyChanged("Active")
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Partial Public Class M_BranchZone
        Inherits EntityObject
        
        ''' <summary>
        ''' M_BranchZone records one branch-to-zone assignment; both ids are free strings, and
        ''' duplicates of the same pair are not prevented here.
        ''' </summary>
        Private branchIdField As String
        
        Private zoneIdField As String
        
        Private entryUserField As String
        
        Private entryDateField As System.Nullable(Of Date)
        
        Private updateUserField As String
        
        Private updateDateField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' Export bookkeeping fields match those on T_PriceChange and I_ItemZone in name, type and
        ''' nullability.
        ''' </summary>
        Private exportedFileNoField As String
        
        Private uploadDateTimeField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' BranchId comes before ZoneId in the element sequence; swapping their Order values
        ''' changes the XML order and breaks readers expecting the current sequence.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property BranchId() As String
            Get
                Return Me.branchIdField
            End Get
            Set
                Me.branchIdField = value
                Me.RaisePropertyChanged("BranchId")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property ZoneId() As String
            Get
                Return Me.zoneIdField
            End Get
            Set
                Me.zoneIdField = value
                Me.RaisePropertyChanged("ZoneId")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property EntryUser() As String
            Get
                Return Me.entryUserField
            End Get
            Set
                Me.entryUserField = value
                Me.RaisePropertyChanged("EntryUser")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=3)>  _
        Public Property EntryDate() As System.Nullable(Of Date)
            Get
                Return Me.entryDateField
            End Get
            Set
                Me.entryDateField = value
                Me.RaisePropertyChanged("EntryDate")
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
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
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
        ''' Last element at Order 7; its nil form lets an unuploaded assignment be told apart from
        ''' one with a timestamp.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=7)>  _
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
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Partial Public Class I_ItemZone
        Inherits EntityObject
        
        ''' <summary>
        ''' I_ItemZone holds an item's selling price within a zone, plus audit and export fields and
        ''' two integer statuses.
        ''' </summary>
        Private itemIdField As String
        
        Private zoneIdField As String
        
        ''' <summary>
        ''' Nullable Double, so an item can belong to a zone with no price set; readers must check
        ''' HasValue before using it in arithmetic.
        ''' </summary>
        Private sellingPriceField As System.Nullable(Of Double)
        
        Private entryUserField As String
        
        Private entryDateField As System.Nullable(Of Date)
        
        Private updateUserField As String
        
        Private updateDateField As System.Nullable(Of Date)
        
        Private exportedFileNoField As String
        
        Private uploadDateTimeField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' StsSO and StsPO are plain Integer, unlike the nullable StsPosted on T_PriceChange, so
        ''' they are always written and default to 0 when never set.
        ''' </summary>
        Private stsSOField As Integer
        
        Private stsPOField As Integer
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property ItemId() As String
            Get
                Return Me.itemIdField
            End Get
            Set
                Me.itemIdField = value
                Me.RaisePropertyChanged("ItemId")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property ZoneId() As String
            Get
                Return Me.zoneIdField
            End Get
            Set
                Me.zoneIdField = value
                Me.RaisePropertyChanged("ZoneId")
            End Set
        End Property
        
        ''' <summary>
        ''' SellingPrice sits at Order 2 here but at Order 4 in T_PriceChangeDetail; each class has
        ''' its own sequence, so the positions need not line up.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=2)>  _
        Public Property SellingPrice() As System.Nullable(Of Double)
            Get
                Return Me.sellingPriceField
            End Get
            Set
                Me.sellingPriceField = value
                Me.RaisePropertyChanged("SellingPrice")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property EntryUser() As String
            Get
                Return Me.entryUserField
            End Get
            Set
                Me.entryUserField = value
                Me.RaisePropertyChanged("EntryUser")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=4)>  _
        Public Property EntryDate() As System.Nullable(Of Date)
            Get
                Return Me.entryDateField
            End Get
            Set
                Me.entryDateField = value
                Me.RaisePropertyChanged("EntryDate")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
        Public Property UpdateUser() As String
            Get
                Return Me.updateUserField
            End Get
            Set
                Me.updateUserField = value
                Me.RaisePropertyChanged("UpdateUser")
            End Set
        End Property
        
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
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=7)>  _
        Public Property ExportedFileNo() As String
            Get
                Return Me.exportedFileNoField
            End Get
            Set
                Me.exportedFileNoField = value
                Me.RaisePropertyChanged("ExportedFileNo")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=8)>  _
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
        ''' Always written even when unset, so a reader cannot tell an explicit 0 from a value that
        ''' was never assigned.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=9)>  _
        Public Property StsSO() As Integer
            Get
                Return Me.stsSOField
            End Get
            Set
                Me.stsSOField = value
                Me.RaisePropertyChanged("StsSO")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=10)>  _
        Public Property StsPO() As Integer
            Get
                Return Me.stsPOField
            End Get
            Set
                Me.stsPOField = value
                Me.RaisePropertyChanged("StsPO")
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' ZoneList is the outer wrapper around a set of ZoneData bundles, in the same shape as
    ''' PriceChangeList.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class ZoneList
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Array of bundles, stored by reference with no copy.
        ''' </summary>
        Private zoneField() As ZoneData
        
        ''' <summary>
        ''' The wrapper element is named zone after this property, holding one child per ZoneData
        ''' entry; Nothing omits it, and an empty array writes an empty wrapper.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=0)>  _
        Public Property zone() As ZoneData()
            Get
                Return Me.zoneField
            End Get
            Set
                Me.zoneField = value
                Me.RaisePropertyChanged("zone")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' ItemGroupData pairs one I_ItemGroup header with an array of I_ItemGrouping entries, using
    ''' the same header-plus-array layout as ZoneData.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class ItemGroupData
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Header at Order 0; when Nothing the element is left out.
        ''' </summary>
        Private headerField As I_ItemGroup
        
        ''' <summary>
        ''' Entries are kept as given; no check ties them to header.ItemGroupID.
        ''' </summary>
        Private itemsField() As I_ItemGrouping
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property header() As I_ItemGroup
            Get
                Return Me.headerField
            End Get
            Set
                Me.headerField = value
                Me.RaisePropertyChanged("header")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlArrayAttribute(Order:=1)>  _
        Public Property items() As I_ItemGrouping()
            Get
                Return Me.itemsField
            End Get
            Set
                Me.itemsField = value
                Me.RaisePropertyChanged("items")
            End Set
        End Property
        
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
    Partial Public Class I_ItemGroup
        Inherits EntityObject
        
        ''' <summary>
        ''' I_ItemGroup is the group master row: an id, a name, and the same entry and update audit
        ''' fields used by the zone header.
        ''' </summary>
        Private itemGroupIDField As String
        
        Private itemGroupNameField As String
        
        Private entryUserField As String
        
        Private entryDateField As System.Nullable(Of Date)
        
        Private updateUserField As String
        
        Private updateDateField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' The group key, written first; as a string without IsNullable it is omitted when Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property ItemGroupID() As String
            Get
                Return Me.itemGroupIDField
            End Get
            Set
                Me.itemGroupIDField = value
                Me.RaisePropertyChanged("ItemGroupID")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property ItemGroupName() As String
            Get
                Return Me.itemGroupNameField
            End Get
            Set
                Me.itemGroupNameField = value
                Me.RaisePropertyChanged("ItemGroupName")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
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
        ''' As with the other audit dates, IsNullable keeps an unset EntryDate as nil instead of
        ''' writing Date's default value.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=3)>  _
        Public Property EntryDate() As System.Nullable(Of Date)
            Get
                Return Me.entryDateField
            End Get
            Set
                Me.entryDateField = value
                Me.RaisePropertyChanged("EntryDate")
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
    End Class
    
End Namespace
