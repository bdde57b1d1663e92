' Defines the data types that XmlSerializer maps to and from XML in a single shared XML namespace,
' for a service that exchanges branch ping, device and user attendance records. Every entity type
' derives from EntityObject, which adds an EntityKey element ahead of the subclass's own elements;
' EntityKey in turn holds a list of EntityKeyMember key/value pairs. PingData and
' UserAttendanceList are wrapper types that carry entities as one payload: a ping with its device,
' or an array of attendance rows. Each property setter stores the value and then raises a
' property-changed notification, so bound listeners see every assignment. The XmlElement and
' XmlArray Order values fix the element sequence the serializer writes and expects when reading.
Option Strict On
Option Explicit On


Namespace ServiceImEx
    
    ''' <summary>
    ''' The XmlInclude list tells XmlSerializer about each listed subclass. A member typed as
    ''' EntityObject can then hold any of them and round-trip through an xsi:type attribute. A
    ''' subclass left off this list fails at serialization time when it appears where EntityObject
    ''' is declared. Being MustInherit, EntityObject itself is never created, only its subclasses.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(M_Region)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(M_SubRegion)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(M_Branch)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(M_BranchDetail)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(M_BranchGroup)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(M_BranchGrouping)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(M_AksesGroup)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(M_AksesGroupDetail)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(M_AksesGroupMember)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(M_User)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(M_UserBranch)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(M_UserAccessGroup)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(I_UnitOfMeasure)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(I_ItemCategoryType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(I_ItemCategory)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(I_Item)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(I_ItemUnit)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(I_ItemZone)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(I_BOM)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(I_ItemGroup)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(I_ItemGrouping)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(M_Zone)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(M_BranchZone)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(T_PriceChange)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(T_PriceChangeDetail)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(M_GroupMember)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(I_ItemDetail)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(M_CouponGroup)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(M_Coupon)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(T_Promo)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(T_PromoBranch)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(T_PromoCouponGroup)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(T_PromoLimit)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(T_PromoMemberLimit)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(T_PromoGroupMemberLimit)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(T_PromoDiscount)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(T_PromoDiscountAmount)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(T_PromoBundling)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(T_PromoBundlingDetail)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(T_PromoItemBuy)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(T_PromoItemGet)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(T_PromoItemGroupBuy)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(T_PromoItemGroupGet)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(T_PromoMultiLevelPrice)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(T_PromoMultiLevelPriceDet)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(T_PromoPurchase)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(T_PromoPurchaseSpecPrice)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(M_Supplier)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(M_PriceList)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(T_PO)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(T_PODetail)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(T_GR)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(T_GRDetail)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(T_PurchaseReturn)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(T_PurchaseReturnDetail)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(M_Customer)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(M_CustomerBranch)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(T_SO)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(T_SODetail)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(T_DO)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(T_DODetail)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(T_SalesReturn)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(T_SalesReturnDetail)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(T_OwnUse)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(T_OwnUseDetail)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(T_Reconcile)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(T_ReconcileDetail)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(T_Waste)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(T_WasteDetail)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(T_PermintaanBarang)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(T_PermintaanBarangDetail)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(T_Transfer)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(T_TransferDetail)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(T_CanvassingLoad)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(T_CanvassingLoadDetail)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(T_CanvassingLoadBranch)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(T_Canvassing)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(T_CanvassingDetail)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(R_StockMovement)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(R_StockOnHand)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(T_Shift)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(S_POS2)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(S_POS2Detail)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(S_POS2PaymentMethod)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(S_POS2BOM)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(S_POS2Promo)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(S_POS2PromoDetail)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(S_BPP)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(S_BPPDetail)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(S_BPPPaymentMethod)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(vWOProduction)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(vWOProductionDetail)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(T_Production)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(T_ProductionDetail)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(T_TopUpIsmart)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(M_Member)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(M_UserAttendance)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(X_BranchPing2)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(X_Device))>  _
    Public MustInherit Class EntityObject
        Inherits StructuralObject
        
        ''' <summary>
        ''' Backing store for EntityKey; stays Nothing until a caller or the deserializer assigns
        ''' it.
        ''' </summary>
        Private entityKeyField As EntityKey
        
        ''' <summary>
        ''' XmlSerializer writes base-class members before derived ones, so this element comes first
        ''' inside every entity, ahead of the subclass elements that also begin at Order 0.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property EntityKey() As EntityKey
            Get
                Return Me.entityKeyField
            End Get
            Set
                Me.entityKeyField = value
                ' RaisePropertyChanged is not declared in EntityObject, so this call goes to the
                ' member inherited from StructuralObject. The notification fires after the field
                ' is updated, so a handler reading the property sees the new key.
                Me.RaisePropertyChanged("EntityKey")
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Identifies an entity by the name of its set, the name of its container and one or more key
    ''' members. Unlike the entity types, it raises PropertyChanged through its own event rather
    ''' than an inherited one.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class EntityKey
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private entitySetNameField As String
        
        Private entityContainerNameField As String
        
        ''' <summary>
        ''' Each array element is one part of the key, so a composite key has one EntityKeyMember
        ''' per column. The setter stores the array reference as given, and changing an element's
        ''' contents later raises no notification from this class.
        ''' </summary>
        Private entityKeyValuesField() As EntityKeyMember
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property EntitySetName() As String
            Get
                Return Me.entitySetNameField
            End Get
            Set
                Me.entitySetNameField = value
                Me.RaisePropertyChanged("EntitySetName")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property EntityContainerName() As String
            Get
                Return Me.entityContainerNameField
            End Get
            Set
                Me.entityContainerNameField = value
                Me.RaisePropertyChanged("EntityContainerName")
            End Set
        End Property
        
        ''' <summary>
        ''' Serialized as an EntityKeyValues wrapper element with one EntityKeyMember child per
        ''' item. For example, two members (Key "BranchId", Value "B1"; Key "ID", Value 5) become
        ''' two child elements inside one wrapper. An empty array gives an empty wrapper.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=2)>  _
        Public Property EntityKeyValues() As EntityKeyMember()
            Get
                Return Me.entityKeyValuesField
            End Get
            Set
                Me.entityKeyValuesField = value
                Me.RaisePropertyChanged("EntityKeyValues")
            End Set
        End Property
        
        ''' <summary>
        ''' Shared by all three setters; subscribers learn which property changed only from the
        ''' PropertyName in the event arguments.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Protected, so only this class and its subclasses can trigger the notification.
        ''' RaiseEvent does nothing when no handler is attached, so setting properties on an
        ''' unobserved instance costs no more than the assignment.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' One name/value pair within an EntityKey. Its PropertyChanged event belongs to each pair, not
    ''' to the owning key, so a change to a pair raises no event on the EntityKey that holds it.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class EntityKeyMember
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private keyField As String
        
        ''' <summary>
        ''' Declared as Object, so the serializer records the runtime type of the value with
        ''' xsi:type. For example, an Integer 5 is written as a typed int, and reading it back gives
        ''' an Integer rather than a String.
        ''' </summary>
        Private valueField As Object
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property Key() As String
            Get
                Return Me.keyField
            End Get
            Set
                Me.keyField = value
                Me.RaisePropertyChanged("Key")
            End Set
        End Property
        
        ''' <summary>
        ''' When reading, a Value element whose xsi:type names a type the serializer does not know
        ''' cannot be turned into that type. Stick to simple types here.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property Value() As Object
            Get
                Return Me.valueField
            End Get
            Set
                Me.valueField = value
                Me.RaisePropertyChanged("Value")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Bundles one ping record and one device record so both travel in a single message. Either one
    ''' may be Nothing, and no check here requires both.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class PingData
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Holds the branch ping half of the payload, with the same reference the caller assigned.
        ''' </summary>
        Private pingField As X_BranchPing2
        
        ''' <summary>
        ''' Holds the device half of the payload. The code here does not check that its BranchID
        ''' matches the ping's BranchId.
        ''' </summary>
        Private deviceField As X_Device
        
        ''' <summary>
        ''' XML element names come from the property names as written, so these lowercase names are
        ''' part of the wire format. Renaming the property changes the element the other side must
        ''' send and expect.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property ping() As X_BranchPing2
            Get
                Return Me.pingField
            End Get
            Set
                Me.pingField = value
                ' Raised with the lowercase name, so listeners that filter by property name must
                ' match this exact casing.
                Me.RaisePropertyChanged("ping")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property device() As X_Device
            Get
                Return Me.deviceField
            End Get
            Set
                Me.deviceField = value
                Me.RaisePropertyChanged("device")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' An entity that records a branch's latest ping along with the version strings it reported. It
    ''' inherits its EntityKey element and change notification from EntityObject.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class X_BranchPing2
        Inherits EntityObject
        
        Private branchIdField As String
        
        ''' <summary>
        ''' Nullable, so a ping record can exist with no ping time recorded.
        ''' </summary>
        Private lastPingField As System.Nullable(Of Date)
        
        Private pOSVerField As String
        
        Private imExVerField As String
        
        Private updSQLField As String
        
        Private lAST_BACKUP_FDField As String
        
        Private lAST_BACKUP_LOCALField As String
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property BranchId() As String
            Get
                Return Me.branchIdField
            End Get
            Set
                Me.branchIdField = value
                ' This call reaches the notification member inherited through EntityObject from
                ' StructuralObject. The class declares no event of its own.
                Me.RaisePropertyChanged("BranchId")
            End Set
        End Property
        
        ''' <summary>
        ''' With IsNullable set, Nothing is written as an empty element marked xsi:nil rather than
        ''' left out, and reading that element back gives Nothing, not the default Date.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=1)>  _
        Public Property LastPing() As System.Nullable(Of Date)
            Get
                Return Me.lastPingField
            End Get
            Set
                Me.lastPingField = value
                Me.RaisePropertyChanged("LastPing")
            End Set
        End Property
        
        ''' <summary>
        ''' Kept as free text, so no format is enforced on the value; any string, including Nothing,
        ''' is accepted and passed through unchanged.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property POSVer() As String
            Get
                Return Me.pOSVerField
            End Get
            Set
                Me.pOSVerField = value
                Me.RaisePropertyChanged("POSVer")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property ImExVer() As String
            Get
                Return Me.imExVerField
            End Get
            Set
                Me.imExVerField = value
                Me.RaisePropertyChanged("ImExVer")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property UpdSQL() As String
            Get
                Return Me.updSQLField
            End Get
            Set
                Me.updSQLField = value
                Me.RaisePropertyChanged("UpdSQL")
            End Set
        End Property
        
        ''' <summary>
        ''' The underscores and upper case in this name become the element name, so the other side
        ''' must use LAST_BACKUP_FD exactly as spelled.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
        Public Property LAST_BACKUP_FD() As String
            Get
                Return Me.lAST_BACKUP_FDField
            End Get
            Set
                Me.lAST_BACKUP_FDField = value
                Me.RaisePropertyChanged("LAST_BACKUP_FD")
            End Set
        End Property
        
        ''' <summary>
        ''' Last element in the type's Order sequence. Any member added after it needs Order 7 or
        ''' higher, because XmlSerializer rejects a type where some members have an Order and others
        ''' do not.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
        Public Property LAST_BACKUP_LOCAL() As String
            Get
                Return Me.lAST_BACKUP_LOCALField
            End Get
            Set
                Me.lAST_BACKUP_LOCALField = value
                Me.RaisePropertyChanged("LAST_BACKUP_LOCAL")
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' An entity that links a device serial number to a branch, with the time the record was last
    ''' updated. It inherits its EntityKey element and change notification from EntityObject.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class X_Device
        Inherits EntityObject
        
        Private serialNoField As String
        
        ''' <summary>
        ''' Spelled BranchID here, but X_BranchPing2 and M_UserAttendance spell it BranchId. XML
        ''' element names are case-sensitive, so the two do not interchange.
        ''' </summary>
        Private branchIDField As String
        
        Private tVIDField As String
        
        ''' <summary>
        ''' A plain Date rather than a Nullable, so it is always serialized. An instance whose date
        ''' was never set sends the default Date value instead of leaving the element out.
        ''' </summary>
        Private updateDateField As Date
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property SerialNo() As String
            Get
                Return Me.serialNoField
            End Get
            Set
                Me.serialNoField = value
                Me.RaisePropertyChanged("SerialNo")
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
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property TVID() As String
            Get
                Return Me.tVIDField
            End Get
            Set
                Me.tVIDField = value
                Me.RaisePropertyChanged("TVID")
            End Set
        End Property
        
        ''' <summary>
        ''' A missing or empty value here cannot be represented as Nothing. Any code that means
        ''' "unknown" has to agree on a sentinel value with the other side.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property UpdateDate() As Date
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
    ''' A list wrapper that lets a set of attendance rows be sent or received as one XML object
    ''' instead of as separate entities.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class UserAttendanceList
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' The setter stores the array reference, so appending rows means building a new array and
        ''' assigning it, which is also the only way to raise the notification.
        ''' </summary>
        Private attendanceField() As M_UserAttendance
        
        ''' <summary>
        ''' Written as an attendance wrapper element containing one M_UserAttendance child per row.
        ''' A Nothing array leaves the wrapper out. An empty array gives an empty wrapper, and
        ''' reading that back gives a zero-length array.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=0)>  _
        Public Property attendance() As M_UserAttendance()
            Get
                Return Me.attendanceField
            End Get
            Set
                Me.attendanceField = value
                Me.RaisePropertyChanged("attendance")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' One attendance event for a user at a branch, with the export and upload details that follow
    ''' it. It inherits its EntityKey element and change notification from EntityObject.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class M_UserAttendance
        Inherits EntityObject
        
        ''' <summary>
        ''' A non-nullable Integer, so a row built on this side without an ID sends 0. Code
        ''' receiving it cannot tell that from a real ID of 0.
        ''' </summary>
        Private idField As Integer
        
        Private userIdField As String
        
        Private branchIdField As String
        
        ''' <summary>
        ''' Free-form string; the allowed attendance type values are not checked here.
        ''' </summary>
        Private attendanceTypeField As String
        
        ''' <summary>
        ''' Always present in the XML because Date cannot be Nothing, unlike UploadDateTime further
        ''' down.
        ''' </summary>
        Private attendanceDateTimeField As Date
        
        ''' <summary>
        ''' A string, so any leading zeros or non-numeric characters in the value survive the round
        ''' trip unchanged.
        ''' </summary>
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
        Public Property UserId() As String
            Get
                Return Me.userIdField
            End Get
            Set
                Me.userIdField = value
                Me.RaisePropertyChanged("UserId")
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
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property AttendanceType() As String
            Get
                Return Me.attendanceTypeField
            End Get
            Set
                Me.attendanceTypeField = value
                Me.RaisePropertyChanged("AttendanceType")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property AttendanceDateTime() As Date
            Get
                Return Me.attendanceDateTimeField
            End Get
            Set
                Me.attendanceDateTimeField = value
                Me.RaisePropertyChanged("AttendanceDateTime")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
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
        ''' Nothing here is sent as an xsi:nil element. A row can therefore carry an explicit "no
        ''' upload time" next to a required AttendanceDateTime.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=6)>  _
        Public Property UploadDateTime() As System.Nullable(Of Date)
            Get
                Return Me.uploadDateTimeField
            End Get
            Set
                Me.uploadDateTimeField = value
                ' Fires after every assignment, including one that writes the same value again.
                ' Listeners that save or resend on change see repeated events for unchanged data.
                Me.RaisePropertyChanged("UploadDateTime")
            End Set
        End Property
    End Class
    
End Namespace
