' Defines the XML-serializable shapes used to exchange access-group and branch-group records.
' AccessGroupData bundles one M_AksesGroup header with arrays of M_AksesGroupDetail and
' M_AksesGroupMember rows, BranchGroupData bundles one M_BranchGroup header with M_BranchGrouping
' rows, and the three list classes each wrap a single array of bundles or of M_BranchDetail. Every
' property wraps one private field, and its setter stores the value and then raises
' PropertyChanged with the property's name as a literal string, with no validation and no equality
' check. Only assignment raises events, never reading. Element order, element names and nil
' handling on the wire come entirely from the XmlSerializer attributes, so the Order values and
' property names together form the XML contract.
Option Strict On
Option Explicit On


Namespace ServiceImEx
    
    ''' <summary>
    ''' Unlike the M_ row classes, this type derives from Object, so it declares its own
    ''' PropertyChanged event and RaisePropertyChanged. XmlTypeAttribute gives no TypeName, so the
    ''' XML type name is the class name, and renaming the class changes the contract.
    ''' DebuggerStepThrough makes the debugger step over these accessors.
    ''' </summary>
    <System.Serializable(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class AccessGroupData
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Serialized first, as a &lt;header&gt; element. Nothing here ties it to the rows in
        ''' detailsField or memberGroupsField, so whoever fills the bundle must keep their
        ''' AccessGroupID values consistent.
        ''' </summary>
        Private headerField As M_AksesGroup
        
        ''' <summary>
        ''' The getter returns this same array reference. Replacing an element through it changes
        ''' the object without raising PropertyChanged; only assigning a whole new array raises the
        ''' event.
        ''' </summary>
        Private detailsField() As M_AksesGroupDetail
        
        ''' <summary>
        ''' Can be Nothing. On deserialization, a missing &lt;memberGroups&gt; wrapper leaves it
        ''' Nothing, while an empty wrapper gives a zero-length array, so readers should handle both
        ''' cases.
        ''' </summary>
        Private memberGroupsField() As M_AksesGroupMember
        
        ''' <summary>
        ''' Once any member of a class uses Order, XmlSerializer requires an Order on every
        ''' serialized member of that class. A property added here therefore needs its own Order
        ''' value, or building the serializer fails.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property header() As M_AksesGroup
            Get
                Return Me.headerField
            End Get
            Set
                ' The field is stored before the event is raised, so handlers that read header
                ' already see the new value. The event also fires when the same value is assigned
                ' again.
                Me.headerField = value
                Me.RaisePropertyChanged("header")
            End Set
        End Property
        
        ''' <summary>
        ''' XmlArray writes a &lt;details&gt; wrapper with one child per element, each named after
        ''' the item type by default. For example, two rows give
        ''' &lt;details&gt;&lt;M_AksesGroupDetail&gt;…&lt;/M_AksesGroupDetail&gt;&lt;M_AksesGroupDetail&gt;…&lt;/M_AksesGroupDetail&gt;&lt;/details&gt;.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=1)>  _
        Public Property details() As M_AksesGroupDetail()
            Get
                Return Me.detailsField
            End Get
            Set
                Me.detailsField = value
                Me.RaisePropertyChanged("details")
            End Set
        End Property
        
        ''' <summary>
        ''' Order 2 places &lt;memberGroups&gt; after &lt;details&gt;, so the element sequence for
        ''' this class is header, details, memberGroups.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=2)>  _
        Public Property memberGroups() As M_AksesGroupMember()
            Get
                Return Me.memberGroupsField
            End Get
            Set
                Me.memberGroupsField = value
                Me.RaisePropertyChanged("memberGroups")
            End Set
        End Property
        
        ''' <summary>
        ''' Subscribers get the changed property's name in PropertyChangedEventArgs.PropertyName.
        ''' The literal strings in the setters must therefore stay equal to the property names, or
        ''' listeners that match by name miss the change.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' RaiseEvent does nothing when no handler is attached, so the setters call this
        ''' unconditionally. Handlers run synchronously inside the setter. An exception thrown by a
        ''' handler escapes the property assignment after the field has already changed.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    <System.Serializable(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Partial Public Class M_AksesGroup
        Inherits EntityObject
        
        ''' <summary>
        ''' Same name and type as the AccessGroupID fields of M_AksesGroupDetail and
        ''' M_AksesGroupMember. These setters never compare them.
        ''' </summary>
        Private accessGroupIDField As String
        
        Private accessGroupNameField As String
        
        Private entryUserField As String
        
        Private entryDateField As System.Nullable(Of Date)
        
        Private updateUserField As String
        
        Private updateDateField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' The string properties here carry no IsNullable flag. A Nothing value is left out of the
        ''' XML entirely and reads back as Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property AccessGroupID() As String
            Get
                Return Me.accessGroupIDField
            End Get
            Set
                Me.accessGroupIDField = value
                Me.RaisePropertyChanged("AccessGroupID")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property AccessGroupName() As String
            Get
                Return Me.accessGroupNameField
            End Get
            Set
                Me.accessGroupNameField = value
                Me.RaisePropertyChanged("AccessGroupName")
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
        ''' IsNullable:=true makes Nothing serialize as &lt;EntryDate xsi:nil="true" /&gt; rather
        ''' than being omitted, and that nil element reads back as Nothing. For example, with both
        ''' EntryDate and EntryUser set to Nothing, the output contains the nil EntryDate element
        ''' but no EntryUser element.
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
        
        ''' <summary>
        ''' Last slot in the sequence, which runs AccessGroupID, AccessGroupName, EntryUser,
        ''' EntryDate, UpdateUser, UpdateDate.
        ''' </summary>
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
    
    <System.Xml.Serialization.XmlType([Namespace]:="http://tempuri.org/"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.Serializable(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class M_AksesGroupDetail
        Inherits EntityObject
        
        Private accessGroupIDField As String
        
        Private formNameField As String
        
        ''' <summary>
        ''' The seven Access* fields are nullable Integers with no range placed on them. Any Integer
        ''' or Nothing is accepted and round-trips through XML unchanged.
        ''' </summary>
        Private accessViewField As System.Nullable(Of Integer)
        
        Private accessInsertField As System.Nullable(Of Integer)
        
        Private accessUpdateField As System.Nullable(Of Integer)
        
        Private accessDeleteField As System.Nullable(Of Integer)
        
        Private accessPrintField As System.Nullable(Of Integer)
        
        Private accessApproveField As System.Nullable(Of Integer)
        
        Private accessSpecialField As System.Nullable(Of Integer)
        
        Private updateUserField As String
        
        Private updateDateField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' The Order values here run 0 through 10 without gaps: AccessGroupID, FormName, the seven
        ''' Access* values, UpdateUser, then UpdateDate.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property AccessGroupID() As String
            Get
                Return Me.accessGroupIDField
            End Get
            Set
                Me.accessGroupIDField = value
                Me.RaisePropertyChanged("AccessGroupID")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property FormName() As String
            Get
                Return Me.formNameField
            End Get
            Set
                Me.formNameField = value
                Me.RaisePropertyChanged("FormName")
            End Set
        End Property
        
        ''' <summary>
        ''' Nothing is written as &lt;AccessView xsi:nil="true" /&gt;, while 0 is written as
        ''' &lt;AccessView&gt;0&lt;/AccessView&gt;. A reader can therefore tell an unset value from
        ''' zero.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=2)>  _
        Public Property AccessView() As System.Nullable(Of Integer)
            Get
                Return Me.accessViewField
            End Get
            Set
                Me.accessViewField = value
                Me.RaisePropertyChanged("AccessView")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=3)>  _
        Public Property AccessInsert() As System.Nullable(Of Integer)
            Get
                Return Me.accessInsertField
            End Get
            Set
                Me.accessInsertField = value
                Me.RaisePropertyChanged("AccessInsert")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=4)>  _
        Public Property AccessUpdate() As System.Nullable(Of Integer)
            Get
                Return Me.accessUpdateField
            End Get
            Set
                Me.accessUpdateField = value
                Me.RaisePropertyChanged("AccessUpdate")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=5)>  _
        Public Property AccessDelete() As System.Nullable(Of Integer)
            Get
                Return Me.accessDeleteField
            End Get
            Set
                Me.accessDeleteField = value
                Me.RaisePropertyChanged("AccessDelete")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=6)>  _
        Public Property AccessPrint() As System.Nullable(Of Integer)
            Get
                Return Me.accessPrintField
            End Get
            Set
                Me.accessPrintField = value
                Me.RaisePropertyChanged("AccessPrint")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=7)>  _
        Public Property AccessApprove() As System.Nullable(Of Integer)
            Get
                Return Me.accessApproveField
            End Get
            Set
                Me.accessApproveField = value
                Me.RaisePropertyChanged("AccessApprove")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=8)>  _
        Public Property AccessSpecial() As System.Nullable(Of Integer)
            Get
                Return Me.accessSpecialField
            End Get
            Set
                Me.accessSpecialField = value
                Me.RaisePropertyChanged("AccessSpecial")
            End Set
        End Property
        
        ''' <summary>
        ''' This row type carries only the update pair; it has no EntryUser or EntryDate, unlike
        ''' M_AksesGroup.
        ''' </summary>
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
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=10)>  _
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
    
    <System.Xml.Serialization.XmlType([Namespace]:="http://tempuri.org/"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.Serializable(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class M_AksesGroupMember
        Inherits EntityObject
        
        Private accessGroupIDField As String
        
        ''' <summary>
        ''' A plain string with no format check. Nothing is accepted and is then omitted from the
        ''' XML, because this member has no IsNullable flag.
        ''' </summary>
        Private groupMemberIDField As String
        
        Private updateUserField As String
        
        Private updateDateField As System.Nullable(Of Date)
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property AccessGroupID() As String
            Get
                Return Me.accessGroupIDField
            End Get
            Set
                Me.accessGroupIDField = value
                Me.RaisePropertyChanged("AccessGroupID")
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
        ''' Wire order for this class is AccessGroupID, GroupMemberID, UpdateUser, UpdateDate.
        ''' </summary>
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
    ''' Top-level container for any number of AccessGroupData bundles. It does not subscribe to
    ''' their events, so a change inside a bundle raises nothing on this object.
    ''' </summary>
    <System.Serializable(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class AccessGroupList
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private accessGroupField() As AccessGroupData
        
        ''' <summary>
        ''' Serialized as an &lt;accessGroup&gt; wrapper whose children default to
        ''' &lt;AccessGroupData&gt; elements. For example, three bundles give three such children,
        ''' each holding its header, details and memberGroups in that order.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=0)>  _
        Public Property accessGroup() As AccessGroupData()
            Get
                Return Me.accessGroupField
            End Get
            Set
                Me.accessGroupField = value
                Me.RaisePropertyChanged("accessGroup")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' The only name ever passed from this class is "accessGroup".
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Branch-side counterpart of AccessGroupData: one M_BranchGroup header followed by an array of
    ''' M_BranchGrouping rows, serialized as header then branches.
    ''' </summary>
    <System.Serializable(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class BranchGroupData
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private headerField As M_BranchGroup
        
        ''' <summary>
        ''' Each M_BranchGrouping row has its own BranchGroupID. These setters never copy the
        ''' header's BranchGroupID into the rows, so the caller must set both.
        ''' </summary>
        Private branchesField() As M_BranchGrouping
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property header() As M_BranchGroup
            Get
                Return Me.headerField
            End Get
            Set
                Me.headerField = value
                Me.RaisePropertyChanged("header")
            End Set
        End Property
        
        ''' <summary>
        ''' Assigning Nothing is allowed and still raises PropertyChanged with "branches". On
        ''' serialization, a Nothing array writes no &lt;branches&gt; element at all.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=1)>  _
        Public Property branches() As M_BranchGrouping()
            Get
                Return Me.branchesField
            End Get
            Set
                Me.branchesField = value
                Me.RaisePropertyChanged("branches")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Raised after the field is stored. A handler's exception surfaces from the setter that
        ''' triggered it.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    <System.Serializable(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Partial Public Class M_BranchGroup
        Inherits EntityObject
        
        Private branchGroupIDField As String
        
        Private branchGroupNameField As String
        
        ''' <summary>
        ''' ServiceCharge, PPN and PB1 are nullable Doubles with no range check. This class only
        ''' stores them and does no arithmetic with them.
        ''' </summary>
        Private serviceChargeField As System.Nullable(Of Double)
        
        Private pPNField As System.Nullable(Of Double)
        
        Private pB1Field As System.Nullable(Of Double)
        
        Private entryUserField As String
        
        Private entryDateField As System.Nullable(Of Date)
        
        Private updateUserField As String
        
        Private updateDateField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' An incoming XML value outside the Short range, such as 40000, makes deserialization fail
        ''' rather than being truncated. The same holds for stsIsmartField.
        ''' </summary>
        Private stsQueueField As System.Nullable(Of Short)
        
        Private stsIsmartField As System.Nullable(Of Short)
        
        ''' <summary>
        ''' Order runs 0 to 10: BranchGroupID, BranchGroupName, ServiceCharge, PPN, PB1, EntryUser,
        ''' EntryDate, UpdateUser, UpdateDate, StsQueue, StsIsmart.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property BranchGroupID() As String
            Get
                Return Me.branchGroupIDField
            End Get
            Set
                Me.branchGroupIDField = value
                Me.RaisePropertyChanged("BranchGroupID")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property BranchGroupName() As String
            Get
                Return Me.branchGroupNameField
            End Get
            Set
                Me.branchGroupNameField = value
                Me.RaisePropertyChanged("BranchGroupName")
            End Set
        End Property
        
        ''' <summary>
        ''' Nothing becomes &lt;ServiceCharge xsi:nil="true" /&gt;. A value such as 10.5 is written
        ''' as &lt;ServiceCharge&gt;10.5&lt;/ServiceCharge&gt; in culture-invariant number format,
        ''' whatever the thread culture is.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=2)>  _
        Public Property ServiceCharge() As System.Nullable(Of Double)
            Get
                Return Me.serviceChargeField
            End Get
            Set
                Me.serviceChargeField = value
                Me.RaisePropertyChanged("ServiceCharge")
            End Set
        End Property
        
        ''' <summary>
        ''' The element is named exactly PPN, after the property, so its capitalization is part of
        ''' the XML contract.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=3)>  _
        Public Property PPN() As System.Nullable(Of Double)
            Get
                Return Me.pPNField
            End Get
            Set
                Me.pPNField = value
                Me.RaisePropertyChanged("PPN")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=4)>  _
        Public Property PB1() As System.Nullable(Of Double)
            Get
                Return Me.pB1Field
            End Get
            Set
                Me.pB1Field = value
                Me.RaisePropertyChanged("PB1")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
        Public Property EntryUser() As String
            Get
                Return Me.entryUserField
            End Get
            Set
                Me.entryUserField = value
                Me.RaisePropertyChanged("EntryUser")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=6)>  _
        Public Property EntryDate() As System.Nullable(Of Date)
            Get
                Return Me.entryDateField
            End Get
            Set
                Me.entryDateField = value
                Me.RaisePropertyChanged("EntryDate")
            End Set
        End Property
        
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
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=8)>  _
        Public Property UpdateDate() As System.Nullable(Of Date)
            Get
                Return Me.updateDateField
            End Get
            Set
                Me.updateDateField = value
                Me.RaisePropertyChanged("UpdateDate")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=9)>  _
        Public Property StsQueue() As System.Nullable(Of Short)
            Get
                Return Me.stsQueueField
            End Get
            Set
                Me.stsQueueField = value
                Me.RaisePropertyChanged("StsQueue")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=10)>  _
        Public Property StsIsmart() As System.Nullable(Of Short)
            Get
                Return Me.stsIsmartField
            End Get
            Set
                Me.stsIsmartField = value
                Me.RaisePropertyChanged("StsIsmart")
            End Set
        End Property
    End Class
    
    <System.Serializable(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Partial Public Class M_BranchGrouping
        Inherits EntityObject
        
        ''' <summary>
        ''' Any combination of BranchGroupID and BranchID is accepted, including a pair that
        ''' duplicates another row in the same array.
        ''' </summary>
        Private branchGroupIDField As String
        
        Private branchIDField As String
        
        Private updateUserField As String
        
        Private updateDateField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' Wire order is BranchGroupID, BranchID, UpdateUser, UpdateDate. This is the same shape as
        ''' M_AksesGroupMember under different key names.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property BranchGroupID() As String
            Get
                Return Me.branchGroupIDField
            End Get
            Set
                Me.branchGroupIDField = value
                Me.RaisePropertyChanged("BranchGroupID")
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
        ''' This is the only member of the class marked IsNullable. A Nothing BranchID or UpdateUser
        ''' is omitted, while a Nothing UpdateDate is written as nil.
        ''' </summary>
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
    ''' Wraps an array of BranchGroupData bundles in the same way AccessGroupList wraps access-group
    ''' bundles.
    ''' </summary>
    <System.Serializable(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class BranchGroupList
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private branchGroupField() As BranchGroupData
        
        ''' <summary>
        ''' Serializes as &lt;branchGroup&gt; with &lt;BranchGroupData&gt; children by default. The
        ''' lowercase property name becomes the element name exactly as written.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=0)>  _
        Public Property branchGroup() As BranchGroupData()
            Get
                Return Me.branchGroupField
            End Get
            Set
                Me.branchGroupField = value
                Me.RaisePropertyChanged("branchGroup")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Only "branchGroup" is ever passed from this class.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Unlike the other two list types, this one holds rows directly rather than header-plus-rows
    ''' bundles, and no header accompanies the M_BranchDetail array.
    ''' </summary>
    <System.Serializable(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class BranchDetailList
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private branchDetailField() As M_BranchDetail
        
        ''' <summary>
        ''' Written as a &lt;branchDetail&gt; wrapper in Order 0, its only slot. Replacing the array
        ''' raises one PropertyChanged, while edits to the items inside it raise nothing on this
        ''' object.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=0)>  _
        Public Property branchDetail() As M_BranchDetail()
            Get
                Return Me.branchDetailField
            End Get
            Set
                Me.branchDetailField = value
                Me.RaisePropertyChanged("branchDetail")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Same raise pattern as the other list classes; "branchDetail" is the only name passed
        ''' from here.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
End Namespace
