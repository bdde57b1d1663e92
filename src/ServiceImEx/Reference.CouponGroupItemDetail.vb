' Declares the XML-serializable data shapes exchanged with a remote service: coupon groups,
' per-branch item detail rows, member groups and a price-change header with its detail lines.
' Wrapper classes (CouponGroupList, ItemDetailList, MemberGroupList, PriceChangeData) hold arrays
' or a header/detail pair of entity classes derived from EntityObject. An I_ItemDetail row links
' to its item and branch through EntityReference subclasses, which carry an EntityKey. Each setter
' stores the value and then raises PropertyChanged under the property's own name, so bound views
' refresh. The XmlSerializer attributes fix element order, nil handling and known subtypes, and so
' define the wire format.
Option Strict On
Option Explicit On


Namespace ServiceImEx
    
    ''' <summary>
    ''' Wrapper so a whole set of coupon groups travels as one XML element; it holds no logic beyond
    ''' storing the array and announcing when it is replaced.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class CouponGroupList
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Backing array; stays Nothing until set or deserialized, so readers of couponGroup must
        ''' handle Nothing as well as a zero-length array.
        ''' </summary>
        Private couponGroupField() As M_CouponGroup
        
        ''' <summary>
        ''' XmlArray writes a wrapper element named after the property, lowercase "couponGroup" as
        ''' declared, with one child per M_CouponGroup; because XML names are case-sensitive,
        ''' renaming the property changes what the other side must send.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=0)>  _
        Public Property couponGroup() As M_CouponGroup()
            Get
                Return Me.couponGroupField
            End Get
            Set
                ' Assigning replaces the array reference only; changing elements inside the
                ' existing array raises no PropertyChanged, so a caller that wants listeners told
                ' must assign a new array.
                Me.couponGroupField = value
                ' Raised on every set, with no check that the value differs, so assigning the same
                ' array still notifies listeners.
                Me.RaisePropertyChanged("couponGroup")
            End Set
        End Property
        
        ''' <summary>
        ''' The INotifyPropertyChanged event; each wrapper class declares its own because it derives
        ''' directly from Object rather than from EntityObject.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Shared by all setters of this class; the name passed must match the property name
        ''' exactly, or bindings listening for that name will not refresh.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' In Visual Basic, RaiseEvent does nothing when no handler is attached, so setters are
            ' safe to call before anyone subscribes.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' One coupon group row; change notification comes from the inherited EntityObject, whose
    ''' RaisePropertyChanged every setter here calls.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class M_CouponGroup
        Inherits EntityObject
        
        ''' <summary>
        ''' Key text of the group; the class itself places no length or emptiness rule on it.
        ''' </summary>
        Private couponGroupIDField As String
        
        Private couponGroupNameField As String
        
        Private entryUserField As String
        
        ''' <summary>
        ''' Nullable so a row can carry no entry date; see IsNullable on EntryDate for how that
        ''' absence is written.
        ''' </summary>
        Private entryDateField As System.Nullable(Of Date)
        
        Private updateUserField As String
        
        Private updateDateField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' Nullable Short, so a missing value is distinct from zero; the class does no range
        ''' checking on what is stored.
        ''' </summary>
        Private multipleField As System.Nullable(Of Short)
        
        ''' <summary>
        ''' Order values 0 to 6 fix the element sequence for this type; XmlSerializer requires that
        ''' either every serialized member of a type has an Order or none does, so a new property
        ''' here needs one too.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property CouponGroupID() As String
            Get
                Return Me.couponGroupIDField
            End Get
            Set
                Me.couponGroupIDField = value
                ' RaisePropertyChanged is inherited from EntityObject, so the event name string
                ' must match this property for bindings to pick it up.
                Me.RaisePropertyChanged("CouponGroupID")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property CouponGroupName() As String
            Get
                Return Me.couponGroupNameField
            End Get
            Set
                Me.couponGroupNameField = value
                Me.RaisePropertyChanged("CouponGroupName")
            End Set
        End Property
        
        ''' <summary>
        ''' String members without IsNullable are left out of the XML when Nothing, while the
        ''' nullable date and number members below emit an element marked nil.
        ''' </summary>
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
        ''' IsNullable:=true writes an empty element marked xsi:nil when EntryDate has no value
        ''' instead of omitting it; reading such an element restores Nothing rather than a default
        ''' date.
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
        
        ''' <summary>
        ''' Like the dates, a Multiple with no value is sent as a nil element; a value of 0 is sent
        ''' as 0, so receivers can tell the two apart.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=6)>  _
        Public Property Multiple() As System.Nullable(Of Short)
            Get
                Return Me.multipleField
            End Get
            Set
                Me.multipleField = value
                Me.RaisePropertyChanged("Multiple")
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Abstract base for relationship endpoints; the XmlInclude list lets XmlSerializer write and
    ''' read the concrete subclasses when a member is typed as a base, tagging each with xsi:type. A
    ''' new subclass has to be added to this list or serialization of it through a base-typed member
    ''' fails.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(EntityReferenceOfM_Branch)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(EntityReferenceOfI_Item)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(EntityReference))>  _
    Public MustInherit Class RelatedEnd
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Declared here so every EntityReference subclass inherits change notification without
        ''' repeating it.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Abstract reference that identifies a related entity by key; it repeats the XmlInclude
    ''' entries for its two concrete subclasses so they are also known when a member is typed as
    ''' EntityReference.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(EntityReferenceOfM_Branch)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(EntityReferenceOfI_Item))>  _
    Public MustInherit Class EntityReference
        Inherits RelatedEnd
        
        ''' <summary>
        ''' Only data an EntityReference carries; Nothing until assigned or read from XML.
        ''' </summary>
        Private entityKeyField As EntityKey
        
        ''' <summary>
        ''' Order 0 is counted within this type only; RelatedEnd serializes no members, so EntityKey
        ''' is the first and only element of any reference.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property EntityKey() As EntityKey
            Get
                Return Me.entityKeyField
            End Get
            Set
                Me.entityKeyField = value
                Me.RaisePropertyChanged("EntityKey")
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Adds no members; it exists as a separate type so the XML names which kind of entity the key
    ''' points to, and so I_ItemDetail can type its branch link strictly.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class EntityReferenceOfM_Branch
        Inherits EntityReference
    End Class
    
    ''' <summary>
    ''' Same shape as EntityReferenceOfM_Branch; the distinct type name is what separates item links
    ''' from branch links in the XML.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class EntityReferenceOfI_Item
        Inherits EntityReference
    End Class
    
    ''' <summary>
    ''' Wrapper carrying an array of item detail rows as a single XML element, with the same
    ''' replace-and-notify behaviour as CouponGroupList.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class ItemDetailList
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Nothing until set; a wrapper with no detail element in the XML leaves it Nothing.
        ''' </summary>
        Private itemDetailField() As I_ItemDetail
        
        <System.Xml.Serialization.XmlArrayAttribute(Order:=0)>  _
        Public Property ItemDetail() As I_ItemDetail()
            Get
                Return Me.itemDetailField
            End Get
            Set
                Me.itemDetailField = value
                ' Fires only when the array reference is replaced, never when a row inside it
                ' changes; row-level changes are announced by each I_ItemDetail itself.
                Me.RaisePropertyChanged("ItemDetail")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' One item's settings for one branch: pricing, quantity limits, status flags, sales figures
    ''' and links to the item and branch records, with ItemId and BranchID held both as plain text
    ''' and as EntityReference keys.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class I_ItemDetail
        Inherits EntityObject
        
        Private itemIdField As String
        
        Private branchIDField As String
        
        ''' <summary>
        ''' Pricing and min/max fields are nullable so an unset value is sent as nil and stays
        ''' distinguishable from 0.
        ''' </summary>
        Private cOGSField As System.Nullable(Of Double)
        
        Private qtyMinField As System.Nullable(Of Double)
        
        Private qtyMaxField As System.Nullable(Of Double)
        
        Private persentaseMarginField As System.Nullable(Of Double)
        
        Private marginField As System.Nullable(Of Double)
        
        Private sellingPriceField As System.Nullable(Of Double)
        
        ''' <summary>
        ''' Status flags are nullable Short; the class does not restrict them to particular values.
        ''' </summary>
        Private stsSOField As System.Nullable(Of Short)
        
        Private stsPOField As System.Nullable(Of Short)
        
        Private stsActiveField As System.Nullable(Of Short)
        
        Private entryUserField As String
        
        Private entryDateField As System.Nullable(Of Date)
        
        Private updateUserField As String
        
        Private updateDateField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' Unlike the pricing fields, these Double fields cannot hold "no value": they start at 0,
        ''' are always written, and an element missing from incoming XML leaves them at 0.
        ''' </summary>
        Private qtySales1Field As Double
        
        Private qtySales2Field As Double
        
        Private qtySales3Field As Double
        
        Private qtySales4Field As Double
        
        Private qtyDemandField As Double
        
        Private stdDevField As Double
        
        Private qtySafetyField As Double
        
        Private idxSeasonalField As Double
        
        Private qtySeasonalField As Double
        
        Private refDateField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' Plain Integer, so it is always serialized and defaults to 0 when absent from incoming
        ''' XML.
        ''' </summary>
        Private directSupplyField As Integer
        
        Private exportedFileNoField As String
        
        Private uploadDateTimeField As System.Nullable(Of Date)
        
        Private sCDField As System.Nullable(Of Integer)
        
        ''' <summary>
        ''' Link to the item record by EntityKey; nothing here keeps its key in step with the ItemId
        ''' string, so code that changes one must update the other itself.
        ''' </summary>
        Private i_ItemReferenceField As EntityReferenceOfI_Item
        
        ''' <summary>
        ''' Link to the branch record; like the item link, it is independent of the BranchID string.
        ''' </summary>
        Private m_BranchReferenceField As EntityReferenceOfM_Branch
        
        ''' <summary>
        ''' Order 0 through 30 fixes this type's element sequence; inserting a property in the
        ''' middle means renumbering those after it, which changes the order the other side must
        ''' accept.
        ''' </summary>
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
        ''' IsNullable:=true: a COGS of Nothing is written as a nil element, not dropped, and reads
        ''' back as Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=2)>  _
        Public Property COGS() As System.Nullable(Of Double)
            Get
                Return Me.cOGSField
            End Get
            Set
                Me.cOGSField = value
                Me.RaisePropertyChanged("COGS")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=3)>  _
        Public Property QtyMin() As System.Nullable(Of Double)
            Get
                Return Me.qtyMinField
            End Get
            Set
                Me.qtyMinField = value
                Me.RaisePropertyChanged("QtyMin")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=4)>  _
        Public Property QtyMax() As System.Nullable(Of Double)
            Get
                Return Me.qtyMaxField
            End Get
            Set
                Me.qtyMaxField = value
                Me.RaisePropertyChanged("QtyMax")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=5)>  _
        Public Property PersentaseMargin() As System.Nullable(Of Double)
            Get
                Return Me.persentaseMarginField
            End Get
            Set
                Me.persentaseMarginField = value
                Me.RaisePropertyChanged("PersentaseMargin")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=6)>  _
        Public Property Margin() As System.Nullable(Of Double)
            Get
                Return Me.marginField
            End Get
            Set
                Me.marginField = value
                Me.RaisePropertyChanged("Margin")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=7)>  _
        Public Property SellingPrice() As System.Nullable(Of Double)
            Get
                Return Me.sellingPriceField
            End Get
            Set
                Me.sellingPriceField = value
                ' Like every setter here, it only stores and notifies; SellingPrice is never
                ' recomputed from COGS, Margin or PersentaseMargin, so callers keep those figures
                ' consistent themselves.
                Me.RaisePropertyChanged("SellingPrice")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=8)>  _
        Public Property StsSO() As System.Nullable(Of Short)
            Get
                Return Me.stsSOField
            End Get
            Set
                Me.stsSOField = value
                Me.RaisePropertyChanged("StsSO")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=9)>  _
        Public Property StsPO() As System.Nullable(Of Short)
            Get
                Return Me.stsPOField
            End Get
            Set
                Me.stsPOField = value
                Me.RaisePropertyChanged("StsPO")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=10)>  _
        Public Property StsActive() As System.Nullable(Of Short)
            Get
                Return Me.stsActiveField
            End Get
            Set
                Me.stsActiveField = value
                Me.RaisePropertyChanged("StsActive")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=11)>  _
        Public Property EntryUser() As String
            Get
                Return Me.entryUserField
            End Get
            Set
                Me.entryUserField = value
                Me.RaisePropertyChanged("EntryUser")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=12)>  _
        Public Property EntryDate() As System.Nullable(Of Date)
            Get
                Return Me.entryDateField
            End Get
            Set
                Me.entryDateField = value
                Me.RaisePropertyChanged("EntryDate")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=13)>  _
        Public Property UpdateUser() As String
            Get
                Return Me.updateUserField
            End Get
            Set
                Me.updateUserField = value
                Me.RaisePropertyChanged("UpdateUser")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=14)>  _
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
        ''' No IsNullable on this and the other Double-typed sales and demand members; as value
        ''' types they are written on every serialization, including when 0.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=15)>  _
        Public Property QtySales1() As Double
            Get
                Return Me.qtySales1Field
            End Get
            Set
                Me.qtySales1Field = value
                Me.RaisePropertyChanged("QtySales1")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=16)>  _
        Public Property QtySales2() As Double
            Get
                Return Me.qtySales2Field
            End Get
            Set
                Me.qtySales2Field = value
                Me.RaisePropertyChanged("QtySales2")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=17)>  _
        Public Property QtySales3() As Double
            Get
                Return Me.qtySales3Field
            End Get
            Set
                Me.qtySales3Field = value
                Me.RaisePropertyChanged("QtySales3")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=18)>  _
        Public Property QtySales4() As Double
            Get
                Return Me.qtySales4Field
            End Get
            Set
                Me.qtySales4Field = value
                Me.RaisePropertyChanged("QtySales4")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=19)>  _
        Public Property QtyDemand() As Double
            Get
                Return Me.qtyDemandField
            End Get
            Set
                Me.qtyDemandField = value
                Me.RaisePropertyChanged("QtyDemand")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=20)>  _
        Public Property StdDev() As Double
            Get
                Return Me.stdDevField
            End Get
            Set
                Me.stdDevField = value
                Me.RaisePropertyChanged("StdDev")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=21)>  _
        Public Property QtySafety() As Double
            Get
                Return Me.qtySafetyField
            End Get
            Set
                Me.qtySafetyField = value
                Me.RaisePropertyChanged("QtySafety")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=22)>  _
        Public Property IdxSeasonal() As Double
            Get
                Return Me.idxSeasonalField
            End Get
            Set
                Me.idxSeasonalField = value
                Me.RaisePropertyChanged("IdxSeasonal")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=23)>  _
        Public Property QtySeasonal() As Double
            Get
                Return Me.qtySeasonalField
            End Get
            Set
                Me.qtySeasonalField = value
                Me.RaisePropertyChanged("QtySeasonal")
            End Set
        End Property
        
        ''' <summary>
        ''' RefDate is nullable, unlike the plain Double members just above, so it can be sent as
        ''' nil.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=24)>  _
        Public Property RefDate() As System.Nullable(Of Date)
            Get
                Return Me.refDateField
            End Get
            Set
                Me.refDateField = value
                Me.RaisePropertyChanged("RefDate")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=25)>  _
        Public Property DirectSupply() As Integer
            Get
                Return Me.directSupplyField
            End Get
            Set
                Me.directSupplyField = value
                Me.RaisePropertyChanged("DirectSupply")
            End Set
        End Property
        
        ''' <summary>
        ''' String without IsNullable: when Nothing, the element is left out of the XML altogether
        ''' rather than sent as nil.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=26)>  _
        Public Property ExportedFileNo() As String
            Get
                Return Me.exportedFileNoField
            End Get
            Set
                Me.exportedFileNoField = value
                Me.RaisePropertyChanged("ExportedFileNo")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=27)>  _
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
        ''' Nullable Integer with IsNullable, so an unset value goes out as nil, unlike
        ''' DirectSupply, which always sends a number.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=28)>  _
        Public Property SCD() As System.Nullable(Of Integer)
            Get
                Return Me.sCDField
            End Get
            Set
                Me.sCDField = value
                Me.RaisePropertyChanged("SCD")
            End Set
        End Property
        
        ''' <summary>
        ''' Declared as the concrete subclass, so XmlSerializer writes it without an xsi:type
        ''' attribute; assigning Nothing omits the element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=29)>  _
        Public Property I_ItemReference() As EntityReferenceOfI_Item
            Get
                Return Me.i_ItemReferenceField
            End Get
            Set
                Me.i_ItemReferenceField = value
                Me.RaisePropertyChanged("I_ItemReference")
            End Set
        End Property
        
        ''' <summary>
        ''' Last element of the sequence at Order 30; the branch link follows the item link on the
        ''' wire.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=30)>  _
        Public Property M_BranchReference() As EntityReferenceOfM_Branch
            Get
                Return Me.m_BranchReferenceField
            End Get
            Set
                Me.m_BranchReferenceField = value
                Me.RaisePropertyChanged("M_BranchReference")
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Wrapper holding an array of member groups as a single XML element, with the same
    ''' replace-and-notify behaviour as the other list wrappers.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class MemberGroupList
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private memberGroupField() As M_GroupMember
        
        ''' <summary>
        ''' Property name is lowercase, so the XML wrapper element is lowercase "memberGroup" while
        ''' the children are named M_GroupMember after their class.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=0)>  _
        Public Property memberGroup() As M_GroupMember()
            Get
                Return Me.memberGroupField
            End Get
            Set
                Me.memberGroupField = value
                ' Fires on every assignment, even of the same array; edits to elements inside the
                ' array do not fire it.
                Me.RaisePropertyChanged("memberGroup")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' One member group row; setters notify through RaisePropertyChanged inherited from
    ''' EntityObject.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class M_GroupMember
        Inherits EntityObject
        
        Private groupMemberIDField As String
        
        Private groupMemberNameField As String
        
        ''' <summary>
        ''' Nullable Short sent as nil when unset; the class does not stop more than one group from
        ''' carrying the same value.
        ''' </summary>
        Private stsDefaultField As System.Nullable(Of Short)
        
        Private entryUserField As String
        
        Private entryDateField As System.Nullable(Of Date)
        
        Private updateUserField As String
        
        Private updateDateField As System.Nullable(Of Date)
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property GroupMemberID() As String
            Get
                Return Me.groupMemberIDField
            End Get
            Set
                Me.groupMemberIDField = value
                Me.RaisePropertyChanged("GroupMemberID")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property GroupMemberName() As String
            Get
                Return Me.groupMemberNameField
            End Get
            Set
                Me.groupMemberNameField = value
                Me.RaisePropertyChanged("GroupMemberName")
            End Set
        End Property
        
        ''' <summary>
        ''' Order 2 places StsDefault between the name and the audit fields; keep the sequence
        ''' contiguous when adding members.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=2)>  _
        Public Property StsDefault() As System.Nullable(Of Short)
            Get
                Return Me.stsDefaultField
            End Get
            Set
                Me.stsDefaultField = value
                Me.RaisePropertyChanged("StsDefault")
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
    End Class
    
    ''' <summary>
    ''' Pairs one price-change header with its detail lines so both travel as one XML element; the
    ''' class does not check that the details belong to the header.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class PriceChangeData
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Single header object; Nothing until assigned or deserialized, and the element is omitted
        ''' from the XML when it is Nothing.
        ''' </summary>
        Private headerField As T_PriceChange
        
        ''' <summary>
        ''' Detail lines as an array, serialized inside a wrapper element named after the property.
        ''' </summary>
        Private detailsField() As T_PriceChangeDetail
        
        ''' <summary>
        ''' XmlElement, not XmlArray, because the header is one object; Order 0 puts it ahead of the
        ''' details.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property header() As T_PriceChange
            Get
                Return Me.headerField
            End Get
            Set
                Me.headerField = value
                Me.RaisePropertyChanged("header")
            End Set
        End Property
        
        ''' <summary>
        ''' Order 1 follows the header; as on the header, Order must stay on both members for the
        ''' serializer to accept the type.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=1)>  _
        Public Property details() As T_PriceChangeDetail()
            Get
                Return Me.detailsField
            End Get
            Set
                Me.detailsField = value
                ' Replacing the array fires this event; changes inside a T_PriceChangeDetail
                ' element do not.
                Me.RaisePropertyChanged("details")
            End Set
        End Property
        
        ''' <summary>
        ''' Own event declaration, since this wrapper derives from Object rather than EntityObject.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' Sends Me as the sender, so a handler attached to several wrappers can tell which one
            ' changed.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
End Namespace
