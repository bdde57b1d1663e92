Option Strict On
Option Explicit On


Namespace ServiceImEx
    
    ''' <summary>
    ''' Answer of getRegion: the regions changed since the date asked for.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class RegionList
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Backing array for region. It stays Nothing until the setter or the XML reader assigns
        ''' it. A wrapper element with no children reads back as an empty array, while a missing
        ''' element leaves it Nothing.
        ''' </summary>
        Private regionField() As M_Region
        
        ''' <summary>
        ''' Read by imex_Import as res.region. The loop stops when the service returns an empty
        ''' array, so a Nothing array here throws in that loop.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=0)>  _
        Public Property region() As M_Region()
            Get
                ' Returns the stored array reference itself. Changing an element through it
                ' (list.region(0) = x) changes this object's data, but no PropertyChanged is
                ' raised, because only the setter raises it.
                Return Me.regionField
            End Get
            Set
                ' Stores first and raises afterward, so a handler that reads region already sees
                ' the new array. No comparison is made, so assigning the same array again still
                ' raises the event.
                Me.regionField = value
                Me.RaisePropertyChanged("region")
            End Set
        End Property
        
        ''' <summary>
        ''' Subscribers attach here. With no subscriber, VB's RaiseEvent does nothing, so the
        ''' setters behave the same whether or not anyone listens.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Builds a new PropertyChangedEventArgs on every call. Each setter passes its own property
        ''' name as a literal, and a listener that matches on names misses the change if the literal
        ''' and the property name drift apart.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' The sender is always this instance, so one handler shared by several list objects
            ' can tell them apart by sender.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Region master row. M_SubRegion.RegionID refers to it, but nothing in these classes checks
    ''' it.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Partial Public Class M_Region
        Inherits EntityObject
        
        ''' <summary>
        ''' The key is kept exactly as given, with no trimming or case folding here, so "R1" and "R1
        ''' " are different values to this class.
        ''' </summary>
        Private regionIDField As String
        
        ''' <summary>
        ''' Nullable, so an absent date is Nothing rather than Date.MinValue. Code comparing these
        ''' dates has to handle Nothing separately.
        ''' </summary>
        Private entryDateField As System.Nullable(Of Date)
        
        Private updateDateField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' Key that imex_ImportMaster matches on when it inserts or updates M_Region.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property RegionID() As String
            Get
                Return Me.regionIDField
            End Get
            Set
                ' Setting RegionID to the value it already holds still goes through
                ' RaisePropertyChanged, because the setter never compares old and new values.
                Me.regionIDField = value
                Me.RaisePropertyChanged("RegionID")
            End Set
        End Property
        
        ''' <summary>
        ''' imex_GetLastUpdate2 takes the later of MAX(EntryDate) and MAX(UpdateDate) of M_Region as
        ''' the date to ask the service for.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=1)>  _
        Public Property EntryDate() As System.Nullable(Of Date)
            Get
                Return Me.entryDateField
            End Get
            Set
                ' Stores the value before reporting the name "EntryDate". Assigning Nothing is
                ' allowed and is reported like any other change.
                Me.entryDateField = value
                Me.RaisePropertyChanged("EntryDate")
            End Set
        End Property
        
        ''' <summary>
        ''' Element 2 with IsNullable true. A Nothing date is written as an UpdateDate element
        ''' marked xsi:nil and reads back as Nothing; the element is not dropped. With Order on
        ''' every member, the elements go RegionID, EntryDate, UpdateDate.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=2)>  _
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
    ''' Answer of getItem: the items changed since the date asked for.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class ItemList
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Backing array for item. As in the other list wrappers, it is Nothing until assigned, and
        ''' a present but empty wrapper element gives a zero-length array.
        ''' </summary>
        Private itemField() As ItemData
        
        ''' <summary>
        ''' Read by imex_Import as res9.item; each entry carries one item with its units and zones.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=0)>  _
        Public Property item() As ItemData()
            Get
                ' Hands out the array reference, so callers iterate the same ItemData objects this
                ' list holds; changes to one of them are seen here too.
                Return Me.itemField
            End Get
            Set
                ' Each ItemData in the new array is kept as is. Only the array reference is
                ' swapped, and only the name "item" is reported.
                Me.itemField = value
                Me.RaisePropertyChanged("item")
            End Set
        End Property
        
        ''' <summary>
        ''' Each wrapper class declares its own PropertyChanged rather than sharing a base, so
        ''' listening to an ItemList says nothing about changes inside its ItemData entries.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Protected, so a class derived from ItemList can raise the event for its own property
        ''' names through the same path.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' One item: the I_Item header, its units and its zone prices, written as elements 0, 1 and 2.
    ''' imex_Import reads uoms.Length and zones.Length, so both arrays must be present.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class ItemData
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' One header per ItemData. Because XmlElement leaves IsNullable false, a Nothing header is
        ''' simply omitted from the XML, and reading such XML leaves it Nothing.
        ''' </summary>
        Private headerField As I_Item
        
        ''' <summary>
        ''' Units of measure for this item. In XML, two units appear as a uoms element holding two
        ''' I_ItemUnit child elements, named after the type by default.
        ''' </summary>
        Private uomsField() As I_ItemUnit
        
        ''' <summary>
        ''' Zone rows for the item, serialized the same way as uoms, as a zones wrapper with
        ''' I_ItemZone children.
        ''' </summary>
        Private zonesField() As I_ItemZone
        
        ''' <summary>
        ''' Once any member has Order, XmlSerializer demands Order on every serialized member of the
        ''' class and throws when building the serializer otherwise. Header, uoms and zones
        ''' therefore carry 0, 1 and 2.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property header() As I_Item
            Get
                ' Returns the same I_Item instance. A change made to it through this getter raises
                ' that entity's own notification, not ItemData's.
                Return Me.headerField
            End Get
            Set
                Me.headerField = value
                Me.RaisePropertyChanged("header")
            End Set
        End Property
        
        ''' <summary>
        ''' imex_ImportMaster3 deletes the item's I_ItemUnit rows and inserts these in their place.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=1)>  _
        Public Property uoms() As I_ItemUnit()
            Get
                Return Me.uomsField
            End Get
            Set
                ' Replacing the whole array is the only change that raises "uoms". Editing an
                ' I_ItemUnit already inside it goes unnoticed by ItemData listeners.
                Me.uomsField = value
                Me.RaisePropertyChanged("uoms")
            End Set
        End Property
        
        ''' <summary>
        ''' Replaces the item's I_ItemZone rows the same way as uoms.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=2)>  _
        Public Property zones() As I_ItemZone()
            Get
                Return Me.zonesField
            End Get
            Set
                ' The same pattern as uoms: store the new array, then report "zones". Nothing
                ' stops the uoms and zones arrays from naming a different ItemId than the header.
                Me.zonesField = value
                Me.RaisePropertyChanged("zones")
            End Set
        End Property
        
        ''' <summary>
        ''' Fires once per assignment of header, uoms or zones, with that property's name; a
        ''' listener that wants the item as a whole must watch all three names.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Item master row, upserted by imex_Import on ItemID.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Partial Public Class I_Item
        Inherits EntityObject
        
        ''' <summary>
        ''' ItemId kept verbatim. I_ItemUnit.ItemId and other rows are plain strings, so a mismatch
        ''' in case or spacing is not caught by these classes.
        ''' </summary>
        Private itemIdField As String
        
        Private entryDateField As System.Nullable(Of Date)
        
        Private updateDateField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' Key of I_Item, and the ItemId that the item's units and zones are replaced under.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property ItemId() As String
            Get
                Return Me.itemIdField
            End Get
            Set
                ' The name raised here, "ItemId", keeps its lower-case d, so a listener must use
                ' that exact spelling, not "ItemID".
                Me.itemIdField = value
                Me.RaisePropertyChanged("ItemId")
            End Set
        End Property
        
        ''' <summary>
        ''' imex_GetLastUpdate2 takes the later of MAX(EntryDate) and MAX(UpdateDate) of I_Item as
        ''' the date to ask the service for.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=1)>  _
        Public Property EntryDate() As System.Nullable(Of Date)
            Get
                ' Returns Nothing when the date was never set or was read from an xsi:nil element;
                ' callers doing arithmetic on it need HasValue first.
                Return Me.entryDateField
            End Get
            Set
                Me.entryDateField = value
                Me.RaisePropertyChanged("EntryDate")
            End Set
        End Property
        
        ''' <summary>
        ''' UpdateDate is element 2 and nullable in XML, so an entity sent with only EntryDate set
        ''' still carries an UpdateDate element, marked nil.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=2)>  _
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
    ''' One unit of measure of an item. The rows of an item are always replaced as a whole.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Partial Public Class I_ItemUnit
        Inherits EntityObject
        
        ''' <summary>
        ''' The owning item. Nothing in this class ties it to an I_Item instance; the link is only
        ''' the equal string value.
        ''' </summary>
        Private itemIdField As String
        
        Private uOMField As String
        
        ''' <summary>
        ''' ItemId comes first (Order 0), then UOM (Order 1). A reader fed UOM before ItemId does
        ''' not get them in the expected sequence.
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
        
        ''' <summary>
        ''' With ItemId, the key of I_ItemUnit.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property UOM() As String
            Get
                ' UOM has no nullable date and no other field, so an I_ItemUnit on the wire is
                ' just these two strings in order.
                Return Me.uOMField
            End Get
            Set
                Me.uOMField = value
                Me.RaisePropertyChanged("UOM")
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Answer of getBOM: the bill-of-material lines changed since the date asked for.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class BOMList
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Backing array for bom. Each entry is an I_BOM line, written inside a bom wrapper element
        ''' as I_BOM children.
        ''' </summary>
        Private bomField() As I_BOM
        
        ''' <summary>
        ''' Read by imex_Import as res10.bom.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=0)>  _
        Public Property bom() As I_BOM()
            Get
                Return Me.bomField
            End Get
            Set
                ' Swapping in a new array raises "bom" once, whatever its length, including zero
                ' or Nothing.
                Me.bomField = value
                Me.RaisePropertyChanged("bom")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' One bill-of-material line.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Partial Public Class I_BOM
        Inherits EntityObject
        
        ''' <summary>
        ''' Product side of the line. Example: a line with ItemId "A" and ItemIdSrc "B" ties item B
        ''' to item A; these strings are not checked against I_Item here.
        ''' </summary>
        Private itemIdField As String
        
        ''' <summary>
        ''' The second key string. Order puts it directly after ItemId in the XML, so the two always
        ''' appear as a pair in that order.
        ''' </summary>
        Private itemIdSrcField As String
        
        ''' <summary>
        ''' I_BOM keeps only UpdateDate, no EntryDate, so its XML has three elements, where
        ''' M_Region-style rows also carry EntryDate.
        ''' </summary>
        Private updateDateField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' The item made. With ItemIdSrc, the key imex_ImportMaster2 matches on.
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
        
        ''' <summary>
        ''' The item used up to make ItemId.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property ItemIdSrc() As String
            Get
                Return Me.itemIdSrcField
            End Get
            Set
                ' Stores then raises "ItemIdSrc". Nothing here stops ItemId and ItemIdSrc from
                ' holding the same string.
                Me.itemIdSrcField = value
                Me.RaisePropertyChanged("ItemIdSrc")
            End Set
        End Property
        
        ''' <summary>
        ''' imex_GetLastUpdate1 takes MAX(UpdateDate) of I_BOM as the date to ask the service for.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=2)>  _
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
    ''' Answer of getItemGroup: the item groups changed since the date asked for.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class ItemGroupList
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Array of ItemGroupData entries, written as an itemGroup wrapper whose children take the
        ''' element type's name.
        ''' </summary>
        Private itemGroupField() As ItemGroupData
        
        ''' <summary>
        ''' Read by imex_Import as res11.itemGroup.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=0)>  _
        Public Property itemGroup() As ItemGroupData()
            Get
                Return Me.itemGroupField
            End Get
            Set
                ' As in the other lists, replacing the array is the only event source; entries
                ' keep their own state.
                Me.itemGroupField = value
                Me.RaisePropertyChanged("itemGroup")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Membership of one item in an item group. imex_ImportMaster3 replaces all rows of a group at
    ''' once.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Partial Public Class I_ItemGrouping
        Inherits EntityObject
        
        ''' <summary>
        ''' Group side of the membership. One item may appear under several groups, since each row
        ''' pairs one group string with one item string.
        ''' </summary>
        Private itemGroupIDField As String
        
        Private itemIDField As String
        
        ''' <summary>
        ''' Explicit Order makes ItemGroupID element 0 and ItemID element 1; keep both numbers when
        ''' adding members, or the serializer rejects the class.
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
        
        ''' <summary>
        ''' With ItemGroupID, the key of I_ItemGrouping.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property ItemID() As String
            Get
                Return Me.itemIDField
            End Get
            Set
                ' The raised name "ItemID" uses a capital D here, unlike "ItemId" on I_Item and
                ' I_BOM, so listeners must match each class's own spelling.
                Me.itemIDField = value
                Me.RaisePropertyChanged("ItemID")
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Answer of getSupplier: the suppliers changed since the date asked for.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class SupplierList
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Backing array for supplier, serialized as a supplier wrapper holding M_Supplier
        ''' elements.
        ''' </summary>
        Private supplierField() As M_Supplier
        
        ''' <summary>
        ''' Read by imex_Import as reschk1.supplier.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=0)>  _
        Public Property supplier() As M_Supplier()
            Get
                Return Me.supplierField
            End Get
            Set
                ' The property name "supplier" doubles as the XML element name because
                ' XmlArrayAttribute gives no ElementName, so renaming the property changes the
                ' message format.
                Me.supplierField = value
                Me.RaisePropertyChanged("supplier")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Supplier master row.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Partial Public Class M_Supplier
        Inherits EntityObject
        
        ''' <summary>
        ''' Supplier key string, carried verbatim. M_PriceList.SupplierID refers to the same value
        ''' by string only.
        ''' </summary>
        Private supplierIDField As String
        
        Private entryDateField As System.Nullable(Of Date)
        
        Private updateDateField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' Key that imex_ImportMaster matches on.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property SupplierID() As String
            Get
                Return Me.supplierIDField
            End Get
            Set
                Me.supplierIDField = value
                Me.RaisePropertyChanged("SupplierID")
            End Set
        End Property
        
        ''' <summary>
        ''' imex_GetLastUpdate2 takes the later of MAX(EntryDate) and MAX(UpdateDate) of M_Supplier
        ''' as the date to ask the service for.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=1)>  _
        Public Property EntryDate() As System.Nullable(Of Date)
            Get
                Return Me.entryDateField
            End Get
            Set
                Me.entryDateField = value
                Me.RaisePropertyChanged("EntryDate")
            End Set
        End Property
        
        ''' <summary>
        ''' Nullable element 2; Nothing is written as a nil element rather than being left out,
        ''' keeping the SupplierID, EntryDate, UpdateDate sequence complete.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=2)>  _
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
    ''' Answer of getSupplierPrice and getSupplierPrice2: supplier prices per item.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class SupplierPriceList
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Backing array of M_PriceList rows. The XML element name is supplierPrice, taken from the
        ''' property, with M_PriceList children.
        ''' </summary>
        Private supplierPriceField() As M_PriceList
        
        ''' <summary>
        ''' Read by imex_Import as reschk2.supplierPrice.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=0)>  _
        Public Property supplierPrice() As M_PriceList()
            Get
                Return Me.supplierPriceField
            End Get
            Set
                ' Raises "supplierPrice" once per assignment; the rows themselves report their own
                ' changes separately.
                Me.supplierPriceField = value
                Me.RaisePropertyChanged("supplierPrice")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Price of one item from one supplier.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Partial Public Class M_PriceList
        Inherits EntityObject
        
        ''' <summary>
        ''' First half of the row's identity. Two rows with the same SupplierID and ItemId are both
        ''' kept in the array; nothing here removes duplicates.
        ''' </summary>
        Private supplierIDField As String
        
        Private itemIdField As String
        
        ''' <summary>
        ''' Only one date on this row. Unlike M_Supplier, there is no EntryDate element between the
        ''' keys and UpdateDate.
        ''' </summary>
        Private updateDateField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' SupplierID is element 0, ahead of ItemId, which is the reverse of the order the two
        ''' names appear in the class name.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property SupplierID() As String
            Get
                Return Me.supplierIDField
            End Get
            Set
                Me.supplierIDField = value
                Me.RaisePropertyChanged("SupplierID")
            End Set
        End Property
        
        ''' <summary>
        ''' With SupplierID, the key imex_ImportMaster2 matches on.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property ItemId() As String
            Get
                Return Me.itemIdField
            End Get
            Set
                Me.itemIdField = value
                Me.RaisePropertyChanged("ItemId")
            End Set
        End Property
        
        ''' <summary>
        ''' imex_GetLastUpdate1 takes MAX(UpdateDate) of M_PriceList as the date to ask the service
        ''' for.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=2)>  _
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
    ''' Answer of getCustomer: the customers changed since the date asked for.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class CustomerList
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Backing array of CustomerData, serialized as a customer wrapper with CustomerData
        ''' children.
        ''' </summary>
        Private customerField() As CustomerData
        
        ''' <summary>
        ''' Read by imex_Import as res16a.customer.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=0)>  _
        Public Property customer() As CustomerData()
            Get
                Return Me.customerField
            End Get
            Set
                ' Stores then raises "customer". A listener sees a new array, not which customers
                ' inside it differ.
                Me.customerField = value
                Me.RaisePropertyChanged("customer")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' One customer and the branches it may buy from, written as elements 0 and 1.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class CustomerData
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' The customer header. Like ItemData.header, a Nothing value is omitted from the XML
        ''' rather than written as nil.
        ''' </summary>
        Private headerField As M_Customer
        
        ''' <summary>
        ''' Branch rows for this customer, written after the header as a branches wrapper holding
        ''' M_CustomerBranch elements.
        ''' </summary>
        Private branchesField() As M_CustomerBranch
        
        ''' <summary>
        ''' Order 0 for header and Order 1 for branches fix the sequence; adding a member without
        ''' Order makes the serializer throw.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property header() As M_Customer
            Get
                Return Me.headerField
            End Get
            Set
                Me.headerField = value
                Me.RaisePropertyChanged("header")
            End Set
        End Property
        
        ''' <summary>
        ''' imex_ImportMaster3 deletes the customer's M_CustomerBranch rows and inserts these
        ''' instead.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=1)>  _
        Public Property branches() As M_CustomerBranch()
            Get
                Return Me.branchesField
            End Get
            Set
                ' Replacing branches raises only "branches"; the header's own entity raises its
                ' changes separately.
                Me.branchesField = value
                Me.RaisePropertyChanged("branches")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Customer master row, upserted by imex_Import on CustomerID.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Partial Public Class M_Customer
        Inherits EntityObject
        
        ''' <summary>
        ''' Customer key string, stored as given; M_CustomerBranch.CustomerID must equal it
        ''' character for character to belong to this customer.
        ''' </summary>
        Private customerIdField As String
        
        Private entryDateField As System.Nullable(Of Date)
        
        Private updateDateField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' Key of M_Customer, and the CustomerID its branch rows are replaced under.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property CustomerId() As String
            Get
                Return Me.customerIdField
            End Get
            Set
                ' The name raised is "CustomerId", while M_CustomerBranch raises "CustomerID" for
                ' its field, so listeners keyed on names must treat the two spellings apart.
                Me.customerIdField = value
                Me.RaisePropertyChanged("CustomerId")
            End Set
        End Property
        
        ''' <summary>
        ''' imex_GetLastUpdate2 takes the later of MAX(EntryDate) and MAX(UpdateDate) of M_Customer
        ''' as the date to ask the service for.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=1)>  _
        Public Property EntryDate() As System.Nullable(Of Date)
            Get
                Return Me.entryDateField
            End Get
            Set
                Me.entryDateField = value
                Me.RaisePropertyChanged("EntryDate")
            End Set
        End Property
        
        ''' <summary>
        ''' Element 2, nullable. Together with EntryDate, a customer never given either date still
        ''' sends both elements, each marked nil.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=2)>  _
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
    ''' One branch a customer belongs to.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Partial Public Class M_CustomerBranch
        Inherits EntityObject
        
        ''' <summary>
        ''' The owning customer, held as a string. A CustomerData whose branches carry a different
        ''' CustomerID than its header is not rejected here.
        ''' </summary>
        Private customerIDField As String
        
        Private branchIDField As String
        
        ''' <summary>
        ''' CustomerID is element 0 and BranchID element 1. Each row is one pairing, so a customer
        ''' in three branches needs three rows.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property CustomerID() As String
            Get
                Return Me.customerIDField
            End Get
            Set
                Me.customerIDField = value
                Me.RaisePropertyChanged("CustomerID")
            End Set
        End Property
        
        ''' <summary>
        ''' With CustomerID, the key of M_CustomerBranch.
        ''' </summary>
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
    End Class
    
    ''' <summary>
    ''' Members sent to the service by putMember.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class MemberList
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Backing array of M_Member rows, serialized as a member wrapper with M_Member children.
        ''' </summary>
        Private memberField() As M_Member
        
        ''' <summary>
        ''' Sent by putMember together with the branch id as a separate argument.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=0)>  _
        Public Property member() As M_Member()
            Get
                Return Me.memberField
            End Get
            Set
                ' Assigning the array is the only change MemberList reports. Building the array
                ' fully before assigning it means one event rather than one per member.
                Me.memberField = value
                Me.RaisePropertyChanged("member")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Member master row.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Partial Public Class M_Member
        Inherits EntityObject
        
        ''' <summary>
        ''' Member key string, kept verbatim with no normalisation in this class.
        ''' </summary>
        Private memberIDField As String
        
        ''' <summary>
        ''' A plain string; nothing in this class checks that the group exists.
        ''' </summary>
        Private groupMemberIDField As String
        
        Private entryDateField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' Nullable like EntryDate, so a member never updated has UpdateDate Nothing, and code
        ''' taking the later date has to treat Nothing as missing.
        ''' </summary>
        Private updateDateField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' Key of the member; S_POS2.MemberID and T_PromoMemberLimit.MemberID name it.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property MemberID() As String
            Get
                Return Me.memberIDField
            End Get
            Set
                Me.memberIDField = value
                Me.RaisePropertyChanged("MemberID")
            End Set
        End Property
        
        ''' <summary>
        ''' The member group (M_GroupMember) the member belongs to.
        ''' </summary>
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
        
        ''' <summary>
        ''' The member export in frmImEx takes the later of UpdateDate and EntryDate as the last
        ''' change.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=2)>  _
        Public Property EntryDate() As System.Nullable(Of Date)
            Get
                Return Me.entryDateField
            End Get
            Set
                Me.entryDateField = value
                Me.RaisePropertyChanged("EntryDate")
            End Set
        End Property
        
        ''' <summary>
        ''' M_Member has four elements, so UpdateDate takes Order 3 here, not 2 as in the other
        ''' master rows.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=3)>  _
        Public Property UpdateDate() As System.Nullable(Of Date)
            Get
                Return Me.updateDateField
            End Get
            Set
                Me.updateDateField = value
                ' Stores the new date, then raises "UpdateDate", including when Nothing replaces a
                ' set date.
                Me.RaisePropertyChanged("UpdateDate")
            End Set
        End Property
    End Class
    
End Namespace
