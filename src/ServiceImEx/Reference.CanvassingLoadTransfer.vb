Namespace ServiceImEx
    
    ''' <summary>
    ''' Carries one detail row of a canvassing load between the client and the service as XML in the
    ''' tempuri.org namespace. The class holds no logic: each property stores a private field, and
    ''' its setter reports the change through the inherited RaisePropertyChanged. The
    ''' DebuggerStepThrough attribute makes the debugger step over these accessors, so to stop
    ''' inside one you must set a breakpoint in it.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class T_CanvassingLoadDetail
        Inherits ImExStore.ServiceImEx.EntityObject
        
        ''' <summary>
        ''' ID is a plain Integer, so the serializer always writes it, and a new instance sends 0
        ''' until it is set. The Double and Date fields below are Nullable, so for them "not set"
        ''' stays separate from zero.
        ''' </summary>
        Private idField As Integer
        
        Private canvassingLoadNoField As String
        
        Private itemIDField As String
        
        Private itemNameField As String
        
        Private uOMField As String
        
        ''' <summary>
        ''' Qty, COGS, SubTotal and QtyReceived are separate nullable values. Nothing in this class
        ''' works one out from another, so a caller that changes Qty must update SubTotal itself if
        ''' the two must agree.
        ''' </summary>
        Private qtyField As System.Nullable(Of Double)
        
        Private cOGSField As System.Nullable(Of Double)
        
        Private subTotalField As System.Nullable(Of Double)
        
        Private exportedFileNoField As String
        
        Private uploadDateTimeField As System.Nullable(Of Date)
        
        Private qtyReceivedField As System.Nullable(Of Double)
        
        ''' <summary>
        ''' The Order values 0 through 10 set the sequence of the child elements in the XML.
        ''' XmlSerializer rejects a type in which only some serialized members carry Order, so any
        ''' property added here needs its own Order as well.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property ID() As Integer
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
                ' The literal passed here must match the property name exactly, because listeners
                ' find the changed property by this string. Renaming the property without changing
                ' the literal would leave handlers watching a name that never fires. The event
                ' also fires when the new value equals the old one.
                Me.RaisePropertyChanged("ID")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property CanvassingLoadNo() As String
            Get
                Return Me.canvassingLoadNoField
            End Get
            Set
                Me.canvassingLoadNoField = value
                Me.RaisePropertyChanged("CanvassingLoadNo")
            End Set
        End Property
        
        ''' <summary>
        ''' String properties without IsNullable are left out of the XML when they are Nothing. On
        ''' reading, a missing element leaves the field Nothing, so an empty string and Nothing come
        ''' back as different values.
        ''' </summary>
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
        
        ''' <summary>
        ''' IsNullable:=true makes a Nothing value go out as an element marked xsi:nil instead of
        ''' being dropped. A receiver can therefore tell an explicit null from an element its schema
        ''' does not expect.
        ''' </summary>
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
        
        ''' <summary>
        ''' SubTotal is stored as given. With Qty 3 and COGS 2.5 it still holds whatever was last
        ''' assigned, not 7.5, unless the caller sets it.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=7)>  _
        Public Property SubTotal() As System.Nullable(Of Double)
            Get
                Return Me.subTotalField
            End Get
            Set
                Me.subTotalField = value
                Me.RaisePropertyChanged("SubTotal")
            End Set
        End Property
        
        ''' <summary>
        ''' ExportedFileNo has no IsNullable, so unlike the nullable numbers and dates it simply
        ''' disappears from the XML when it is Nothing.
        ''' </summary>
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
        
        ''' <summary>
        ''' UploadDateTime is written in xs:dateTime form. The DateTimeKind of the assigned value
        ''' decides whether an offset is included, so the time zone the caller uses carries through
        ''' to the receiver.
        ''' </summary>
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
        ''' QtyReceived has the highest Order here, so it is the last child element, and it is kept
        ''' separate from Qty so the two quantities can differ.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=10)>  _
        Public Property QtyReceived() As System.Nullable(Of Double)
            Get
                Return Me.qtyReceivedField
            End Get
            Set
                Me.qtyReceivedField = value
                Me.RaisePropertyChanged("QtyReceived")
            End Set
        End Property
        
    End Class
    
    ''' <summary>
    ''' Carries one branch row of a canvassing load, in the same XML namespace and with the same
    ''' field-plus-notify pattern as T_CanvassingLoadDetail. No reference links the two classes.
    ''' They only share CanvassingLoadNo, ExportedFileNo and UploadDateTime properties of the same
    ''' names and types.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class T_CanvassingLoadBranch
        Inherits ImExStore.ServiceImEx.EntityObject
        
        ''' <summary>
        ''' As in the detail class, ID is non-nullable and is written as 0 when it has never been
        ''' set.
        ''' </summary>
        Private idField As Integer
        
        Private canvassingLoadNoField As String
        
        Private branchIDReceiveField As String
        
        Private exportedFileNoField As String
        
        Private uploadDateTimeField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' Orders 0 through 4 fix the element sequence for this type, and adding a member means
        ''' continuing from 5.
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
        Public Property CanvassingLoadNo() As String
            Get
                Return Me.canvassingLoadNoField
            End Get
            Set
                Me.canvassingLoadNoField = value
                Me.RaisePropertyChanged("CanvassingLoadNo")
            End Set
        End Property
        
        ''' <summary>
        ''' BranchIDReceive is a string with no IsNullable, so a Nothing value is left out of the
        ''' XML rather than sent as an empty element.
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
        ''' UploadDateTime is the only nullable member of this class. It is sent as an xsi:nil
        ''' element when it has no value.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=4)>  _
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
    
    ''' <summary>
    ''' Wraps an array of CanvassingLoadData so the whole list travels as one XML element. Unlike
    ''' the entity classes it derives from Object and implements INotifyPropertyChanged itself,
    ''' declaring its own event and raiser.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class CanvassingLoadList
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' The array reference is all this object holds. Nothing here copies it, so the caller and
        ''' this instance share the same elements.
        ''' </summary>
        Private clField() As CanvassingLoadData
        
        ''' <summary>
        ''' With XmlArray, the items sit inside a wrapper element named cl. A Nothing array is left
        ''' out, while an empty array becomes an empty wrapper. On reading, a missing wrapper leaves
        ''' the property Nothing, so callers must handle Nothing and zero-length arrays separately.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=0)>  _
        Public Property cl() As CanvassingLoadData()
            Get
                Return Me.clField
            End Get
            Set
                ' Only replacing the whole array raises PropertyChanged. Changing an element in
                ' place, such as cl(0) = x, raises nothing.
                Me.clField = value
                Me.RaisePropertyChanged("cl")
            End Set
        End Property
        
        ''' <summary>
        ''' The event is declared here rather than inherited, so handlers attach to this instance
        ''' only.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' RaiseEvent does nothing when no handler is attached, so setters are harmless before
        ''' anyone subscribes. Handlers run synchronously on the thread that called the setter, and
        ''' a handler that throws makes that setter throw as well.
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
    Public Class ReceiveList
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Holds the T_Transfer headers of this list as one array, with no detail rows. Those
        ''' travel in TransferData instead.
        ''' </summary>
        Private receiveField() As T_Transfer
        
        ''' <summary>
        ''' This behaves like CanvassingLoadList.cl: a Nothing array is left out of the XML, an
        ''' empty one becomes an empty receive wrapper, and changing elements in place raises no
        ''' event.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=0)>  _
        Public Property receive() As T_Transfer()
            Get
                Return Me.receiveField
            End Get
            Set
                Me.receiveField = value
                Me.RaisePropertyChanged("receive")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' This is the same raiser as in CanvassingLoadList, kept as a separate copy because the
        ''' two classes share no base type that supplies one.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Carries the header of a transfer in the tempuri.org XML namespace. It has 32 serialized
    ''' properties with Order 0 through 31, and each one follows the field-plus-RaisePropertyChanged
    ''' pattern of the other entity classes.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class T_Transfer
        Inherits ImExStore.ServiceImEx.EntityObject
        
        ''' <summary>
        ''' TransNo is this class's first element and, unlike the canvassing classes, it has no
        ''' Integer ID. A Nothing TransNo is left out of the XML rather than sent empty.
        ''' </summary>
        Private transNoField As String
        
        Private transDateField As System.Nullable(Of Date)
        
        Private branchIDKirimField As String
        
        Private branchNameKirimField As String
        
        Private deliveryByField As String
        
        Private vehicleNoField As String
        
        ''' <summary>
        ''' Amount is stored on its own. Nothing in this class totals it from detail rows, so any
        ''' link to TransferData.details is kept by the caller.
        ''' </summary>
        Private amountField As System.Nullable(Of Double)
        
        Private remarkField As String
        
        Private transTerimaDateField As System.Nullable(Of Date)
        
        Private branchIDTerimaField As String
        
        Private branchNameTerimaField As String
        
        Private receiveByField As String
        
        Private entryUserField As String
        
        Private entryDateField As System.Nullable(Of Date)
        
        Private updateUserField As String
        
        Private updateDateField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' StsPosted, StsApprove and StsCancel are nullable Shorts. Nothing is therefore a state of
        ''' its own, apart from any numeric value, and it is sent as xsi:nil, not 0.
        ''' </summary>
        Private stsPostedField As System.Nullable(Of Short)
        
        Private postedUserField As String
        
        Private postedDateField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' The class holds three distinct export references: ExportedFileNo, ExportedFileNo2 and
        ''' ExportedRcvFileNo. Each is set independently, and none is derived from another.
        ''' </summary>
        Private exportedFileNoField As String
        
        Private uploadDateTimeField As System.Nullable(Of Date)
        
        Private stsApproveField As System.Nullable(Of Short)
        
        Private stsCancelField As System.Nullable(Of Short)
        
        Private approveUserField As String
        
        Private approveDateField As System.Nullable(Of Date)
        
        Private cancelUserField As String
        
        Private cancelDateField As System.Nullable(Of Date)
        
        Private exportedFileNo2Field As String
        
        Private exportedRcvFileNoField As String
        
        Private importedRcvDateTimeField As System.Nullable(Of Date)
        
        Private pBNoField As String
        
        Private sLocIDField As String
        
        ''' <summary>
        ''' Order runs 0 to 31 without gaps. A new member must take an Order value, because mixing
        ''' ordered and unordered members makes XmlSerializer fail when it builds the serializer for
        ''' this type.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property TransNo() As String
            Get
                Return Me.transNoField
            End Get
            Set
                Me.transNoField = value
                Me.RaisePropertyChanged("TransNo")
            End Set
        End Property
        
        ''' <summary>
        ''' The date properties are nullable and marked IsNullable, so a missing date goes out as an
        ''' xsi:nil element. Their DateTimeKind decides whether an offset appears in the xs:dateTime
        ''' text.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=1)>  _
        Public Property TransDate() As System.Nullable(Of Date)
            Get
                Return Me.transDateField
            End Get
            Set
                Me.transDateField = value
                Me.RaisePropertyChanged("TransDate")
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
        
        ''' <summary>
        ''' TransTerimaDate has its own value, separate from TransDate. The setter does not check
        ''' how the two dates relate in time.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=8)>  _
        Public Property TransTerimaDate() As System.Nullable(Of Date)
            Get
                Return Me.transTerimaDateField
            End Get
            Set
                Me.transTerimaDateField = value
                Me.RaisePropertyChanged("TransTerimaDate")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=9)>  _
        Public Property BranchIDTerima() As String
            Get
                Return Me.branchIDTerimaField
            End Get
            Set
                Me.branchIDTerimaField = value
                Me.RaisePropertyChanged("BranchIDTerima")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=10)>  _
        Public Property BranchNameTerima() As String
            Get
                Return Me.branchNameTerimaField
            End Get
            Set
                Me.branchNameTerimaField = value
                Me.RaisePropertyChanged("BranchNameTerima")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=11)>  _
        Public Property ReceiveBy() As String
            Get
                Return Me.receiveByField
            End Get
            Set
                Me.receiveByField = value
                Me.RaisePropertyChanged("ReceiveBy")
            End Set
        End Property
        
        ''' <summary>
        ''' EntryUser/EntryDate, UpdateUser/UpdateDate, PostedUser/PostedDate,
        ''' ApproveUser/ApproveDate and CancelUser/CancelDate are independent pairs. Setting a
        ''' status property fills in none of the matching user or date fields.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=12)>  _
        Public Property EntryUser() As String
            Get
                Return Me.entryUserField
            End Get
            Set
                Me.entryUserField = value
                Me.RaisePropertyChanged("EntryUser")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=13)>  _
        Public Property EntryDate() As System.Nullable(Of Date)
            Get
                Return Me.entryDateField
            End Get
            Set
                Me.entryDateField = value
                Me.RaisePropertyChanged("EntryDate")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=14)>  _
        Public Property UpdateUser() As String
            Get
                Return Me.updateUserField
            End Get
            Set
                Me.updateUserField = value
                Me.RaisePropertyChanged("UpdateUser")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=15)>  _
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
        ''' This setter stores any Short or Nothing. No range is enforced here, so any value checks
        ''' happen wherever the value is read.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=16)>  _
        Public Property StsPosted() As System.Nullable(Of Short)
            Get
                Return Me.stsPostedField
            End Get
            Set
                Me.stsPostedField = value
                Me.RaisePropertyChanged("StsPosted")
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
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=21)>  _
        Public Property StsApprove() As System.Nullable(Of Short)
            Get
                Return Me.stsApproveField
            End Get
            Set
                Me.stsApproveField = value
                Me.RaisePropertyChanged("StsApprove")
            End Set
        End Property
        
        ''' <summary>
        ''' StsCancel and StsApprove can be set together, since this class places no rule on how the
        ''' status fields combine.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=22)>  _
        Public Property StsCancel() As System.Nullable(Of Short)
            Get
                Return Me.stsCancelField
            End Get
            Set
                Me.stsCancelField = value
                Me.RaisePropertyChanged("StsCancel")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=23)>  _
        Public Property ApproveUser() As String
            Get
                Return Me.approveUserField
            End Get
            Set
                Me.approveUserField = value
                Me.RaisePropertyChanged("ApproveUser")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=24)>  _
        Public Property ApproveDate() As System.Nullable(Of Date)
            Get
                Return Me.approveDateField
            End Get
            Set
                Me.approveDateField = value
                Me.RaisePropertyChanged("ApproveDate")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=25)>  _
        Public Property CancelUser() As String
            Get
                Return Me.cancelUserField
            End Get
            Set
                Me.cancelUserField = value
                Me.RaisePropertyChanged("CancelUser")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=26)>  _
        Public Property CancelDate() As System.Nullable(Of Date)
            Get
                Return Me.cancelDateField
            End Get
            Set
                Me.cancelDateField = value
                Me.RaisePropertyChanged("CancelDate")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=27)>  _
        Public Property ExportedFileNo2() As String
            Get
                Return Me.exportedFileNo2Field
            End Get
            Set
                Me.exportedFileNo2Field = value
                Me.RaisePropertyChanged("ExportedFileNo2")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=28)>  _
        Public Property ExportedRcvFileNo() As String
            Get
                Return Me.exportedRcvFileNoField
            End Get
            Set
                Me.exportedRcvFileNoField = value
                Me.RaisePropertyChanged("ExportedRcvFileNo")
            End Set
        End Property
        
        ''' <summary>
        ''' ImportedRcvDateTime comes right after ExportedRcvFileNo in element order. Like the other
        ''' dates, it is nil rather than absent when it has no value.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=29)>  _
        Public Property ImportedRcvDateTime() As System.Nullable(Of Date)
            Get
                Return Me.importedRcvDateTimeField
            End Get
            Set
                Me.importedRcvDateTimeField = value
                Me.RaisePropertyChanged("ImportedRcvDateTime")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=30)>  _
        Public Property PBNo() As String
            Get
                Return Me.pBNoField
            End Get
            Set
                Me.pBNoField = value
                Me.RaisePropertyChanged("PBNo")
            End Set
        End Property
        
        ''' <summary>
        ''' SLocID is the last element (Order 31), so a member added after it takes Order 32.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=31)>  _
        Public Property SLocID() As String
            Get
                Return Me.sLocIDField
            End Get
            Set
                Me.sLocIDField = value
                Me.RaisePropertyChanged("SLocID")
            End Set
        End Property
        
    End Class
    
    ''' <summary>
    ''' Pairs a single T_Transfer header with its detail rows so that both travel as one XML
    ''' element, header first and then the details wrapper. Like the list wrappers, it derives from
    ''' Object and raises PropertyChanged itself.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class TransferData
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' The header is held by reference, so changes made through header.TransNo and the like
        ''' raise the header's own event, not this object's.
        ''' </summary>
        Private headerField As T_Transfer
        
        ''' <summary>
        ''' The detail rows are stored in a separate array. Nothing here checks that they belong to
        ''' the header, and any such match is left to the code that fills this object.
        ''' </summary>
        Private detailsField() As T_TransferDetail
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property header() As T_Transfer
            Get
                Return Me.headerField
            End Get
            Set
                Me.headerField = value
                Me.RaisePropertyChanged("header")
            End Set
        End Property
        
        ''' <summary>
        ''' Order 1 puts the details wrapper after the header element. As with the other XmlArray
        ''' members, a Nothing array is left out while an empty one becomes an empty wrapper.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=1)>  _
        Public Property details() As T_TransferDetail()
            Get
                Return Me.detailsField
            End Get
            Set
                ' Only assigning a new array raises the event. Editing rows within the current
                ' array goes unreported here.
                Me.detailsField = value
                Me.RaisePropertyChanged("details")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' This raiser serves both header and details, and handlers tell the two apart only by the
        ''' name string passed in.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
End Namespace
