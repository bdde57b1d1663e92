' Defines XML-serializable containers for moving canvassing documents and canvassing load
' documents as packages of one header plus line arrays. CanvassingData pairs a T_Canvassing header
' with T_CanvassingDetail lines, CanvassingList batches several CanvassingData packages, and
' CanvassingLoadData pairs a T_CanvassingLoad header with detail and branch arrays. Each property
' wraps one private field, and its setter stores the value and then raises a change notification.
' XmlSerializer therefore fills objects through those same setters. Each member's Order value, not
' its position in the class, fixes the element sequence in the XML. Nothing here checks that
' headers and lines agree with each other.
Namespace ServiceImEx
    
    ''' <summary>
    ''' Package for one canvassing document, made of a header object and its line array.
    ''' XmlSerializer writes header (Order 0) before details (Order 1). Once any member of a type
    ''' carries an Order, XmlSerializer requires all its serialized members to carry one, so a new
    ''' property added here needs its own Order or serializing the type fails.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class CanvassingData
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Holds the header reference, which is Nothing until assigned. The element attribute does
        ''' not set IsNullable, so XmlSerializer leaves the header element out entirely when it is
        ''' Nothing.
        ''' </summary>
        Private headerField As T_Canvassing
        
        ''' <summary>
        ''' Nothing and a zero-length array give different XML. Nothing drops the details wrapper
        ''' element altogether, while an empty array writes an empty details element.
        ''' </summary>
        Private detailsField() As T_CanvassingDetail
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property header() As T_Canvassing
            Get
                ' Returns the stored reference itself. A caller who edits the header's own
                ' properties changes this package directly, and those edits raise the header's
                ' event, not this class's.
                Return Me.headerField
            End Get
            Set
                Me.headerField = value
                ' The notification is raised after the field is stored and on every assignment,
                ' even when the same object is assigned again. Listeners must therefore tolerate
                ' repeated events for an unchanged value.
                Me.RaisePropertyChanged("header")
            End Set
        End Property
        
        ''' <summary>
        ''' XmlArray makes details a wrapper element. Its children are named after the element type
        ''' because no XmlArrayItem name is given, so two lines serialize as a details element
        ''' containing two T_CanvassingDetail elements.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=1)>  _
        Public Property details() As T_CanvassingDetail()
            Get
                ' Hands back the live array. Code that writes details(0) = x replaces a line
                ' without going through the setter, so no PropertyChanged is raised for that
                ' change.
                Return Me.detailsField
            End Get
            Set
                Me.detailsField = value
                ' Only replacing the whole array sends a notification. To grow or shrink the lines
                ' so that listeners hear of it, build a new array and assign it here.
                Me.RaisePropertyChanged("details")
            End Set
        End Property
        
        ''' <summary>
        ''' This class derives directly from Object, so it declares its own INotifyPropertyChanged
        ''' event instead of inheriting one.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' The sender is this instance and the argument is the literal name passed by the
            ' setter. RaiseEvent does nothing when no handler is attached, so setters cost little
            ' on objects nobody watches, for example while XmlSerializer populates a new instance.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class T_Canvassing
        Inherits EntityObject
        
        ''' <summary>
        ''' T_Canvassing is the header of one canvassing document. It is keyed by CanvassingNo and
        ''' carries send and receive branch data, delivery data, an amount, audit users and dates, a
        ''' posting status and export or upload markers. Each field backs exactly one property, and
        ''' the string fields stay Nothing until they are set.
        ''' </summary>
        Private canvassingNoField As String
        
        ''' <summary>
        ''' Nullable, so an unknown date stays distinct from Date.MinValue. Because its property
        ''' sets IsNullable, Nothing is written as an element flagged xsi:nil instead of being
        ''' dropped.
        ''' </summary>
        Private canvassingDateField As System.Nullable(Of Date)
        
        Private branchIDReceiveField As String
        
        Private branchNameReceiveField As String
        
        Private receiveByField As String
        
        Private deliveryByField As String
        
        Private vehicleNoField As String
        
        ''' <summary>
        ''' Nullable Double, so Nothing means no amount was supplied, which differs from a stored
        ''' 0.0. Because the value is binary floating point, a sum such as 0.1 + 0.2 is not exactly
        ''' 0.3, so equality checks on totals need a tolerance.
        ''' </summary>
        Private amountField As System.Nullable(Of Double)
        
        Private remarkField As String
        
        ''' <summary>
        ''' Posting status is kept as a nullable Short. The class gives no meaning to particular
        ''' values and does not tie this field to PostedUser or PostedDate, which are each set
        ''' separately.
        ''' </summary>
        Private stsPostedField As System.Nullable(Of Short)
        
        Private canvassingSendDateField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' Counterpart of the receive-branch fields for the sending side. As there, the ID and the
        ''' name are independent strings with no cross-check between them.
        ''' </summary>
        Private branchIDSendField As String
        
        Private branchNameSendField As String
        
        Private entryUserField As String
        
        Private entryDateField As System.Nullable(Of Date)
        
        Private updateUserField As String
        
        Private updateDateField As System.Nullable(Of Date)
        
        Private postedUserField As String
        
        Private postedDateField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' The export and upload markers (ExportedFileNo, UploadDateTime, ExportedFileNo2,
        ''' ExportedSendFileNo, ImportedSendDateTime) are plain stored values. Nothing in this class
        ''' fills them when the object is serialized or sent.
        ''' </summary>
        Private exportedFileNoField As String
        
        Private uploadDateTimeField As System.Nullable(Of Date)
        
        Private exportedFileNo2Field As String
        
        Private exportedSendFileNoField As String
        
        Private importedSendDateTimeField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' A load document number stored only as text. The class does not check that a
        ''' T_CanvassingLoad with this number exists.
        ''' </summary>
        Private canvassingLoadNoField As String
        
        ''' <summary>
        ''' Order values 0 through 24 set the sequence in which XmlSerializer writes the header's
        ''' elements. Changing one of these numbers changes the XML produced, whatever the
        ''' property's place in the class.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property CanvassingNo() As String
            Get
                Return Me.canvassingNoField
            End Get
            Set
                ' Every setter assigns before it notifies, so a handler that reads the property
                ' back sees the new value.
                Me.canvassingNoField = value
                Me.RaisePropertyChanged("CanvassingNo")
            End Set
        End Property
        
        ''' <summary>
        ''' IsNullable:=true appears only on the Nullable(Of ...) properties. On those, Nothing
        ''' becomes an element flagged xsi:nil, while a string property left as Nothing simply has
        ''' no element in the output.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=1)>  _
        Public Property CanvassingDate() As System.Nullable(Of Date)
            Get
                Return Me.canvassingDateField
            End Get
            Set
                Me.canvassingDateField = value
                Me.RaisePropertyChanged("CanvassingDate")
            End Set
        End Property
        
        ''' <summary>
        ''' The receiving branch is kept as an ID and a separate name. Setting one never looks up or
        ''' fills the other, so both must be assigned to keep them consistent.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property BranchIDReceive() As String
            Get
                Return Me.branchIDReceiveField
            End Get
            Set
                Me.branchIDReceiveField = value
                Me.RaisePropertyChanged("BranchIDReceive")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property BranchNameReceive() As String
            Get
                Return Me.branchNameReceiveField
            End Get
            Set
                Me.branchNameReceiveField = value
                Me.RaisePropertyChanged("BranchNameReceive")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property ReceiveBy() As String
            Get
                Return Me.receiveByField
            End Get
            Set
                Me.receiveByField = value
                Me.RaisePropertyChanged("ReceiveBy")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
        Public Property DeliveryBy() As String
            Get
                Return Me.deliveryByField
            End Get
            Set
                Me.deliveryByField = value
                Me.RaisePropertyChanged("DeliveryBy")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
        Public Property VehicleNo() As String
            Get
                Return Me.vehicleNoField
            End Get
            Set
                Me.vehicleNoField = value
                Me.RaisePropertyChanged("VehicleNo")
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
        Public Property Remark() As String
            Get
                Return Me.remarkField
            End Get
            Set
                Me.remarkField = value
                Me.RaisePropertyChanged("Remark")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=9)>  _
        Public Property StsPosted() As System.Nullable(Of Short)
            Get
                Return Me.stsPostedField
            End Get
            Set
                Me.stsPostedField = value
                Me.RaisePropertyChanged("StsPosted")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=10)>  _
        Public Property CanvassingSendDate() As System.Nullable(Of Date)
            Get
                Return Me.canvassingSendDateField
            End Get
            Set
                Me.canvassingSendDateField = value
                Me.RaisePropertyChanged("CanvassingSendDate")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=11)>  _
        Public Property BranchIDSend() As String
            Get
                Return Me.branchIDSendField
            End Get
            Set
                Me.branchIDSendField = value
                Me.RaisePropertyChanged("BranchIDSend")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=12)>  _
        Public Property BranchNameSend() As String
            Get
                Return Me.branchNameSendField
            End Get
            Set
                Me.branchNameSendField = value
                Me.RaisePropertyChanged("BranchNameSend")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=13)>  _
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
        ''' EntryDate, UpdateDate and PostedDate are never stamped by this class. Each stays Nothing
        ''' until assigned, independently of its matching user field.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=14)>  _
        Public Property EntryDate() As System.Nullable(Of Date)
            Get
                Return Me.entryDateField
            End Get
            Set
                Me.entryDateField = value
                Me.RaisePropertyChanged("EntryDate")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=15)>  _
        Public Property UpdateUser() As String
            Get
                Return Me.updateUserField
            End Get
            Set
                Me.updateUserField = value
                Me.RaisePropertyChanged("UpdateUser")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=16)>  _
        Public Property UpdateDate() As System.Nullable(Of Date)
            Get
                Return Me.updateDateField
            End Get
            Set
                Me.updateDateField = value
                Me.RaisePropertyChanged("UpdateDate")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=17)>  _
        Public Property PostedUser() As String
            Get
                Return Me.postedUserField
            End Get
            Set
                Me.postedUserField = value
                Me.RaisePropertyChanged("PostedUser")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=18)>  _
        Public Property PostedDate() As System.Nullable(Of Date)
            Get
                Return Me.postedDateField
            End Get
            Set
                Me.postedDateField = value
                Me.RaisePropertyChanged("PostedDate")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=19)>  _
        Public Property ExportedFileNo() As String
            Get
                Return Me.exportedFileNoField
            End Get
            Set
                Me.exportedFileNoField = value
                Me.RaisePropertyChanged("ExportedFileNo")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=20)>  _
        Public Property UploadDateTime() As System.Nullable(Of Date)
            Get
                Return Me.uploadDateTimeField
            End Get
            Set
                Me.uploadDateTimeField = value
                Me.RaisePropertyChanged("UploadDateTime")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=21)>  _
        Public Property ExportedFileNo2() As String
            Get
                Return Me.exportedFileNo2Field
            End Get
            Set
                Me.exportedFileNo2Field = value
                Me.RaisePropertyChanged("ExportedFileNo2")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=22)>  _
        Public Property ExportedSendFileNo() As String
            Get
                Return Me.exportedSendFileNoField
            End Get
            Set
                Me.exportedSendFileNoField = value
                Me.RaisePropertyChanged("ExportedSendFileNo")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=23)>  _
        Public Property ImportedSendDateTime() As System.Nullable(Of Date)
            Get
                Return Me.importedSendDateTimeField
            End Get
            Set
                Me.importedSendDateTimeField = value
                Me.RaisePropertyChanged("ImportedSendDateTime")
            End Set
        End Property
        
        ''' <summary>
        ''' This is the header's highest Order (24). A new header property needs its own Order
        ''' value, since XmlSerializer rejects a type in which only some members are ordered.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=24)>  _
        Public Property CanvassingLoadNo() As String
            Get
                Return Me.canvassingLoadNoField
            End Get
            Set
                Me.canvassingLoadNoField = value
                Me.RaisePropertyChanged("CanvassingLoadNo")
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class T_CanvassingDetail
        Inherits EntityObject
        
        ''' <summary>
        ''' T_CanvassingDetail is one line of a canvassing document. ID is a non-nullable Integer,
        ''' so it defaults to 0, while every other value-type field in this class is nullable and
        ''' may be absent.
        ''' </summary>
        Private idField As Integer
        
        ''' <summary>
        ''' Links the line to its header by document number. Nothing here forces it to equal the
        ''' CanvassingNo of the header it travels with in CanvassingData.
        ''' </summary>
        Private canvassingNoField As String
        
        Private itemIDField As String
        
        Private itemNameField As String
        
        Private uOMField As String
        
        ''' <summary>
        ''' Qty, COGS and SubTotal are stored independently. For example, setting Qty to 3 and COGS
        ''' to 2.5 leaves SubTotal as Nothing (not 7.5) until a caller assigns it, and a later
        ''' change to Qty does not update SubTotal.
        ''' </summary>
        Private qtyField As System.Nullable(Of Double)
        
        Private cOGSField As System.Nullable(Of Double)
        
        Private subTotalField As System.Nullable(Of Double)
        
        Private exportedFileNoField As String
        
        Private uploadDateTimeField As System.Nullable(Of Date)
        
        Private exportedFileNo2Field As String
        
        ''' <summary>
        ''' The storage location and expiry date are per-line values. ExpireDate is nullable, so a
        ''' line without an expiry serializes with a nil ExpireDate element.
        ''' </summary>
        Private sLocIDField As String
        
        Private expireDateField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' ID is a value type with no IsNullable, so XmlSerializer always writes it. A line whose
        ''' ID was never set goes out with ID 0.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property ID() As Integer
            Get
                Return Me.idField
            End Get
            Set
                ' As with every setter here, the notification is sent even when the new ID equals
                ' the old one.
                Me.idField = value
                Me.RaisePropertyChanged("ID")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property CanvassingNo() As String
            Get
                Return Me.canvassingNoField
            End Get
            Set
                Me.canvassingNoField = value
                Me.RaisePropertyChanged("CanvassingNo")
            End Set
        End Property
        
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
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property ItemName() As String
            Get
                Return Me.itemNameField
            End Get
            Set
                Me.itemNameField = value
                Me.RaisePropertyChanged("ItemName")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property UOM() As String
            Get
                Return Me.uOMField
            End Get
            Set
                Me.uOMField = value
                Me.RaisePropertyChanged("UOM")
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
        Public Property COGS() As System.Nullable(Of Double)
            Get
                Return Me.cOGSField
            End Get
            Set
                Me.cOGSField = value
                Me.RaisePropertyChanged("COGS")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=7)>  _
        Public Property SubTotal() As System.Nullable(Of Double)
            Get
                Return Me.subTotalField
            End Get
            Set
                Me.subTotalField = value
                ' Assigning SubTotal notifies only for SubTotal. Listeners showing Qty or COGS
                ' receive no event, because no property here depends on another.
                Me.RaisePropertyChanged("SubTotal")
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
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=10)>  _
        Public Property ExportedFileNo2() As String
            Get
                Return Me.exportedFileNo2Field
            End Get
            Set
                Me.exportedFileNo2Field = value
                Me.RaisePropertyChanged("ExportedFileNo2")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=11)>  _
        Public Property SLocID() As String
            Get
                Return Me.sLocIDField
            End Get
            Set
                Me.sLocIDField = value
                Me.RaisePropertyChanged("SLocID")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=12)>  _
        Public Property ExpireDate() As System.Nullable(Of Date)
            Get
                Return Me.expireDateField
            End Get
            Set
                Me.expireDateField = value
                Me.RaisePropertyChanged("ExpireDate")
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Batch wrapper that holds many canvassing packages in the cv array. With no XmlArrayItem
    ''' name, each entry is written as a CanvassingData element inside the cv wrapper, with its
    ''' header and details nested beneath it.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class CanvassingList
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Nothing leaves out the cv wrapper, while a zero-length array writes it empty. Each
        ''' contained CanvassingData raises its own events, and this class notifies only when the
        ''' whole array is replaced.
        ''' </summary>
        Private cvField() As CanvassingData
        
        <System.Xml.Serialization.XmlArrayAttribute(Order:=0)>  _
        Public Property cv() As CanvassingData()
            Get
                ' The returned array is shared with the caller. Replacing an element, or editing
                ' inside a contained CanvassingData, bypasses this class's setter and raises no
                ' event here.
                Return Me.cvField
            End Get
            Set
                Me.cvField = value
                ' Replacing cv sends exactly one notification for the whole batch, however many
                ' packages the new array holds.
                Me.RaisePropertyChanged("cv")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' Uses the same raising pattern as CanvassingData: the sender is this instance, and
            ' nothing happens when no handler is attached.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Package for one load document, with header at Order 0, details at Order 1 and branches at
    ''' Order 2, written by XmlSerializer in that sequence. Each array is wrapped in an element
    ''' named after its property, with children named after the element type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class CanvassingLoadData
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Header reference. When left as Nothing it is omitted from the XML, because no IsNullable
        ''' is set.
        ''' </summary>
        Private headerField As T_CanvassingLoad
        
        Private detailsField() As T_CanvassingLoadDetail
        
        ''' <summary>
        ''' A third collection beside details. It behaves exactly like details: a replaceable array
        ''' whose in-place changes raise no event.
        ''' </summary>
        Private branchesField() As T_CanvassingLoadBranch
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property header() As T_CanvassingLoad
            Get
                Return Me.headerField
            End Get
            Set
                Me.headerField = value
                Me.RaisePropertyChanged("header")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlArrayAttribute(Order:=1)>  _
        Public Property details() As T_CanvassingLoadDetail()
            Get
                ' Hands back the live detail array, with the same sharing rules as the other array
                ' properties.
                Return Me.detailsField
            End Get
            Set
                Me.detailsField = value
                Me.RaisePropertyChanged("details")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlArrayAttribute(Order:=2)>  _
        Public Property branches() As T_CanvassingLoadBranch()
            Get
                Return Me.branchesField
            End Get
            Set
                Me.branchesField = value
                ' Notifies with the literal name branches. If the property is renamed, this string
                ' must change with it, or listeners keyed on the name stop matching.
                Me.RaisePropertyChanged("branches")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' The sender is this instance and the argument is the setter's literal name. No
            ' handler means no effect.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class T_CanvassingLoad
        Inherits EntityObject
        
        ''' <summary>
        ''' T_CanvassingLoad is the header of a load document, keyed by CanvassingLoadNo. It carries
        ''' BranchIDKirim and BranchNameKirim, delivery data, an amount, audit users and dates,
        ''' posting and closing state, and export markers. Unlike T_Canvassing, it has no
        ''' receive-branch fields.
        ''' </summary>
        Private canvassingLoadNoField As String
        
        Private canvassingLoadDateField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' BranchIDKirim and BranchNameKirim are independent strings. Assigning one never fills the
        ''' other.
        ''' </summary>
        Private branchIDKirimField As String
        
        Private branchNameKirimField As String
        
        Private deliveryByField As String
        
        Private vehicleNoField As String
        
        ''' <summary>
        ''' Nullable amount: Nothing when not supplied, distinct from 0.0, and written as a nil
        ''' element because its property sets IsNullable.
        ''' </summary>
        Private amountField As System.Nullable(Of Double)
        
        Private remarkField As String
        
        ''' <summary>
        ''' Posting and closing are tracked separately, by StsPosted here and by StsClosed with
        ''' ClosedUser and ClosedDate further down. The class never sets any of these from the
        ''' others.
        ''' </summary>
        Private stsPostedField As System.Nullable(Of Short)
        
        Private entryUserField As String
        
        Private entryDateField As System.Nullable(Of Date)
        
        Private updateUserField As String
        
        Private updateDateField As System.Nullable(Of Date)
        
        Private postedUserField As String
        
        Private postedDateField As System.Nullable(Of Date)
        
        Private exportedFileNoField As String
        
        Private uploadDateTimeField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' Nullable Short closing status. Nothing stays distinct from any stored number and
        ''' serializes as a nil element.
        ''' </summary>
        Private stsClosedField As System.Nullable(Of Short)
        
        Private closedUserField As String
        
        Private closedDateField As System.Nullable(Of Date)
        
        Private exportedFileNo2Field As String
        
        ''' <summary>
        ''' Orders 0 through 20 give this header its own sequence, separate from T_Canvassing's. A
        ''' shared name does not mean a shared position: DeliveryBy is Order 4 here but Order 5 in
        ''' T_Canvassing.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property CanvassingLoadNo() As String
            Get
                Return Me.canvassingLoadNoField
            End Get
            Set
                Me.canvassingLoadNoField = value
                Me.RaisePropertyChanged("CanvassingLoadNo")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=1)>  _
        Public Property CanvassingLoadDate() As System.Nullable(Of Date)
            Get
                Return Me.canvassingLoadDateField
            End Get
            Set
                Me.canvassingLoadDateField = value
                Me.RaisePropertyChanged("CanvassingLoadDate")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property BranchIDKirim() As String
            Get
                Return Me.branchIDKirimField
            End Get
            Set
                Me.branchIDKirimField = value
                Me.RaisePropertyChanged("BranchIDKirim")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property BranchNameKirim() As String
            Get
                Return Me.branchNameKirimField
            End Get
            Set
                Me.branchNameKirimField = value
                Me.RaisePropertyChanged("BranchNameKirim")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property DeliveryBy() As String
            Get
                Return Me.deliveryByField
            End Get
            Set
                Me.deliveryByField = value
                Me.RaisePropertyChanged("DeliveryBy")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
        Public Property VehicleNo() As String
            Get
                Return Me.vehicleNoField
            End Get
            Set
                Me.vehicleNoField = value
                Me.RaisePropertyChanged("VehicleNo")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=6)>  _
        Public Property Amount() As System.Nullable(Of Double)
            Get
                Return Me.amountField
            End Get
            Set
                Me.amountField = value
                Me.RaisePropertyChanged("Amount")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=7)>  _
        Public Property Remark() As String
            Get
                Return Me.remarkField
            End Get
            Set
                Me.remarkField = value
                Me.RaisePropertyChanged("Remark")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=8)>  _
        Public Property StsPosted() As System.Nullable(Of Short)
            Get
                Return Me.stsPostedField
            End Get
            Set
                ' The posting status setter does not touch PostedUser or PostedDate. Callers who
                ' change one must update the others themselves.
                Me.stsPostedField = value
                Me.RaisePropertyChanged("StsPosted")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=9)>  _
        Public Property EntryUser() As String
            Get
                Return Me.entryUserField
            End Get
            Set
                Me.entryUserField = value
                Me.RaisePropertyChanged("EntryUser")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=10)>  _
        Public Property EntryDate() As System.Nullable(Of Date)
            Get
                Return Me.entryDateField
            End Get
            Set
                Me.entryDateField = value
                Me.RaisePropertyChanged("EntryDate")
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
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=13)>  _
        Public Property PostedUser() As String
            Get
                Return Me.postedUserField
            End Get
            Set
                Me.postedUserField = value
                Me.RaisePropertyChanged("PostedUser")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=14)>  _
        Public Property PostedDate() As System.Nullable(Of Date)
            Get
                Return Me.postedDateField
            End Get
            Set
                Me.postedDateField = value
                Me.RaisePropertyChanged("PostedDate")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=15)>  _
        Public Property ExportedFileNo() As String
            Get
                Return Me.exportedFileNoField
            End Get
            Set
                Me.exportedFileNoField = value
                Me.RaisePropertyChanged("ExportedFileNo")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=16)>  _
        Public Property UploadDateTime() As System.Nullable(Of Date)
            Get
                Return Me.uploadDateTimeField
            End Get
            Set
                Me.uploadDateTimeField = value
                Me.RaisePropertyChanged("UploadDateTime")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=17)>  _
        Public Property StsClosed() As System.Nullable(Of Short)
            Get
                Return Me.stsClosedField
            End Get
            Set
                ' Setting StsClosed notifies for StsClosed alone. ClosedUser and ClosedDate keep
                ' whatever they held until they are assigned separately.
                Me.stsClosedField = value
                Me.RaisePropertyChanged("StsClosed")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=18)>  _
        Public Property ClosedUser() As String
            Get
                Return Me.closedUserField
            End Get
            Set
                Me.closedUserField = value
                Me.RaisePropertyChanged("ClosedUser")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=19)>  _
        Public Property ClosedDate() As System.Nullable(Of Date)
            Get
                Return Me.closedDateField
            End Get
            Set
                Me.closedDateField = value
                Me.RaisePropertyChanged("ClosedDate")
            End Set
        End Property
        
        ''' <summary>
        ''' This is the last ordered element (20). Any new property needs an Order of its own,
        ''' because XmlSerializer rejects a type that mixes ordered and unordered members.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=20)>  _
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
    
End Namespace
