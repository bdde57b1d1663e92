' Defines the XML-serializable data contracts for branch schedule details, branches and sub
' regions, plus the abstract root type that names every entity type the serializer may meet. Each
' entity keeps its values in private backing fields and exposes them through properties whose
' setters store the value and then raise PropertyChanged, so bound views and other listeners learn
' of each assignment. M_BranchDetail, M_Branch and M_SubRegion inherit EntityObject and call the
' RaisePropertyChanged they inherit, while BranchList and SubRegionList implement the notification
' themselves and wrap arrays of entities. The XmlElement Order values fix the element sequence on
' the wire, and the XmlInclude list on StructuralObject lets the serializer resolve derived types
' written through a base-typed member.
Namespace ServiceImEx

    '''<summary>
    '''Branch detail information.
    '''</summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class M_BranchDetail
        Inherits EntityObject

        ''' <summary>
        ''' ID is a plain Integer, not Nullable, so the serializer always writes it and a missing ID
        ''' element reads back as 0; a record with no ID cannot be told apart from one whose ID is
        ''' 0.
        ''' </summary>
        Private idField As Integer

        ''' <summary>
        ''' The string properties here declare no IsNullable, so a Nothing value is left out of the
        ''' XML entirely rather than written as an empty or nil element, and an absent element
        ''' leaves the field as Nothing after reading.
        ''' </summary>
        Private branchWarehouseIDField As String

        Private branchStoreIDField As String

        Private updateUserField As String

        ''' <summary>
        ''' Paired with IsNullable:=True on its property, a Nothing date is written as an element
        ''' marked xsi:nil instead of being dropped, and such an element reads back as Nothing.
        ''' </summary>
        Private updateDateField As System.Nullable(Of Date)

        ''' <summary>
        ''' The seven day fields are Nullable(Of Integer), so an unset day stays distinct from a day
        ''' holding 0; the class puts no range or meaning on the numbers and accepts any Integer.
        ''' </summary>
        Private mondayField As System.Nullable(Of Integer)

        Private tuesdayField As System.Nullable(Of Integer)

        Private wednesdayField As System.Nullable(Of Integer)

        ''' <summary>
        ''' The member name Thurday is also its XML element name and the text sent with
        ''' PropertyChanged, so peers exchanging this type and any binding must use that exact
        ''' spelling.
        ''' </summary>
        Private thurdayField As System.Nullable(Of Integer)

        Private fridayField As System.Nullable(Of Integer)

        Private saturdayField As System.Nullable(Of Integer)

        Private sundayField As System.Nullable(Of Integer)

        ''' <summary>
        ''' Once any member of a type uses Order, the serializer requires every serialized member of
        ''' that type to declare one, and elements are written in ascending Order; inserting a
        ''' member in the middle shifts the sequence peers see, so new members are safest appended
        ''' with the next free number.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property ID() As Integer
            Get
                ' DebuggerStepThrough on the class makes stepping in the debugger pass over these
                ' accessors rather than into them.
                Return Me.idField
            End Get
            Set
                ' The value is stored before the event is raised, so a handler that reads ID from
                ' the sender already sees the new value.
                Me.idField = value
                ' The event fires on each assignment, even when the new value equals the old one
                ' and while the serializer is filling the object; the name string must match the
                ' property name because listeners look the property up by this text, so a rename
                ' must change both.
                Me.RaisePropertyChanged("ID")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property BranchWarehouseID() As String
            Get
                Return Me.branchWarehouseIDField
            End Get
            Set
                Me.branchWarehouseIDField = value
                Me.RaisePropertyChanged("BranchWarehouseID")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property BranchStoreID() As String
            Get
                Return Me.branchStoreIDField
            End Get
            Set
                Me.branchStoreIDField = value
                Me.RaisePropertyChanged("BranchStoreID")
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

        ''' <summary>
        ''' UpdateDate is Order 4, the last of the identity and audit members; the day members take
        ''' Orders 5 through 11 after it.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True, Order:=4)>  _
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
        ''' With IsNullable:=True an unset Monday is still written as a nil element, so the day
        ''' elements are present in the output whether or not they hold a value.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True, Order:=5)>  _
        Public Property Monday() As System.Nullable(Of Integer)
            Get
                Return Me.mondayField
            End Get
            Set
                Me.mondayField = value
                ' Setting Monday to Nothing also raises the event, so listeners must expect a
                ' Nullable sender value with no value as well as a number.
                Me.RaisePropertyChanged("Monday")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True, Order:=6)>  _
        Public Property Tuesday() As System.Nullable(Of Integer)
            Get
                Return Me.tuesdayField
            End Get
            Set
                Me.tuesdayField = value
                Me.RaisePropertyChanged("Tuesday")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True, Order:=7)>  _
        Public Property Wednesday() As System.Nullable(Of Integer)
            Get
                Return Me.wednesdayField
            End Get
            Set
                Me.wednesdayField = value
                Me.RaisePropertyChanged("Wednesday")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True, Order:=8)>  _
        Public Property Thurday() As System.Nullable(Of Integer)
            Get
                Return Me.thurdayField
            End Get
            Set
                Me.thurdayField = value
                ' The raised name is the same exact Thurday text as the property, which keeps
                ' binding by name working.
                Me.RaisePropertyChanged("Thurday")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True, Order:=9)>  _
        Public Property Friday() As System.Nullable(Of Integer)
            Get
                Return Me.fridayField
            End Get
            Set
                Me.fridayField = value
                Me.RaisePropertyChanged("Friday")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True, Order:=10)>  _
        Public Property Saturday() As System.Nullable(Of Integer)
            Get
                Return Me.saturdayField
            End Get
            Set
                Me.saturdayField = value
                Me.RaisePropertyChanged("Saturday")
            End Set
        End Property

        ''' <summary>
        ''' Sunday carries the highest Order in M_BranchDetail, so a member added to this class
        ''' would take Order 12 to leave the existing sequence intact.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True, Order:=11)>  _
        Public Property Sunday() As System.Nullable(Of Integer)
            Get
                Return Me.sundayField
            End Get
            Set
                Me.sundayField = value
                Me.RaisePropertyChanged("Sunday")
            End Set
        End Property
    End Class

    '''<summary>
    '''Wrapper around a collection of branches.
    '''</summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class BranchList
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged

        ''' <summary>
        ''' The setter stores the array reference it is given without copying, so later changes to
        ''' the array's slots or to the branches inside it raise no event on the list; only
        ''' assigning a new array does.
        ''' </summary>
        Private branchField() As M_Branch

        ''' <summary>
        ''' XmlArrayAttribute writes one wrapper element named branch holding an element per item; a
        ''' Nothing array is omitted, and an empty array is written as an empty wrapper that reads
        ''' back as an empty array rather than Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=0)>  _
        Public Property branch() As M_Branch()
            Get
                Return Me.branchField
            End Get
            Set
                ' The whole array is replaced at once, and the name raised next is the lowercase
                ' branch to match the property exactly.
                Me.branchField = value
                Me.RaisePropertyChanged("branch")
            End Set
        End Property

        ''' <summary>
        ''' BranchList inherits Object rather than EntityObject, so it declares its own
        ''' PropertyChanged to satisfy INotifyPropertyChanged; it is also absent from the XmlInclude
        ''' list on StructuralObject.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' RaiseEvent does nothing when no handler is attached, so no null check is needed;
            ' handlers run synchronously inside the property setter, so an exception thrown by a
            ' handler surfaces at the assignment.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class

    '''<summary>
    '''Branch domain object.
    '''</summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class M_Branch
        Inherits EntityObject

        ''' <summary>
        ''' BranchId is a String key, so unlike M_BranchDetail.ID a missing element leaves it as
        ''' Nothing rather than a default number.
        ''' </summary>
        Private branchIdField As String

        Private branchNameField As String

        Private branchTypeField As String

        Private addressField As String

        Private phone1Field As String

        Private phone2Field As String

        Private fax1Field As String

        Private fax2Field As String

        ''' <summary>
        ''' Active is Nullable(Of Integer) with IsNullable:=True on its property, so an unset state
        ''' is written as a nil element and stays distinct from 0; the class accepts any Integer
        ''' here.
        ''' </summary>
        Private activeField As System.Nullable(Of Integer)

        Private pICField As String

        ''' <summary>
        ''' SubRegionID is a plain string carried with the branch; nothing in this class checks that
        ''' it matches the SubRegionID of any M_SubRegion.
        ''' </summary>
        Private subRegionIDField As String

        Private emailField As String

        Private branchCategoryField As String

        Private entryUserField As String

        ''' <summary>
        ''' EntryDate and UpdateDate are nullable and written as nil when unset, while EntryUser and
        ''' UpdateUser are strings that are simply omitted when Nothing, so the audit pairs are not
        ''' written symmetrically.
        ''' </summary>
        Private entryDateField As System.Nullable(Of Date)

        Private updateUserField As String

        Private updateDateField As System.Nullable(Of Date)

        ''' <summary>
        ''' LeadTime is a non-nullable Integer, so it is always serialized and reads back as 0 when
        ''' its element is missing.
        ''' </summary>
        Private leadTimeField As Integer

        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property BranchId() As String
            Get
                Return Me.branchIdField
            End Get
            Set
                Me.branchIdField = value
                ' As in the other entities, the raise comes after the store and repeats on every
                ' assignment, including unchanged values.
                Me.RaisePropertyChanged("BranchId")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property BranchName() As String
            Get
                Return Me.branchNameField
            End Get
            Set
                Me.branchNameField = value
                Me.RaisePropertyChanged("BranchName")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property BranchType() As String
            Get
                Return Me.branchTypeField
            End Get
            Set
                Me.branchTypeField = value
                Me.RaisePropertyChanged("BranchType")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property Address() As String
            Get
                Return Me.addressField
            End Get
            Set
                Me.addressField = value
                Me.RaisePropertyChanged("Address")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property Phone1() As String
            Get
                Return Me.phone1Field
            End Get
            Set
                Me.phone1Field = value
                Me.RaisePropertyChanged("Phone1")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
        Public Property Phone2() As String
            Get
                Return Me.phone2Field
            End Get
            Set
                Me.phone2Field = value
                Me.RaisePropertyChanged("Phone2")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
        Public Property Fax1() As String
            Get
                Return Me.fax1Field
            End Get
            Set
                Me.fax1Field = value
                Me.RaisePropertyChanged("Fax1")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=7)>  _
        Public Property Fax2() As String
            Get
                Return Me.fax2Field
            End Get
            Set
                Me.fax2Field = value
                Me.RaisePropertyChanged("Fax2")
            End Set
        End Property

        ''' <summary>
        ''' Active is the only Order between 0 and 17 in M_Branch that uses IsNullable:=True apart
        ''' from the two dates.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True, Order:=8)>  _
        Public Property Active() As System.Nullable(Of Integer)
            Get
                Return Me.activeField
            End Get
            Set
                Me.activeField = value
                Me.RaisePropertyChanged("Active")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=9)>  _
        Public Property PIC() As String
            Get
                Return Me.pICField
            End Get
            Set
                Me.pICField = value
                Me.RaisePropertyChanged("PIC")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=10)>  _
        Public Property SubRegionID() As String
            Get
                Return Me.subRegionIDField
            End Get
            Set
                Me.subRegionIDField = value
                Me.RaisePropertyChanged("SubRegionID")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=11)>  _
        Public Property Email() As String
            Get
                Return Me.emailField
            End Get
            Set
                Me.emailField = value
                Me.RaisePropertyChanged("Email")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=12)>  _
        Public Property BranchCategory() As String
            Get
                Return Me.branchCategoryField
            End Get
            Set
                Me.branchCategoryField = value
                Me.RaisePropertyChanged("BranchCategory")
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
        ''' EntryDate at Order 14 sits between EntryUser and UpdateUser, so the audit members are
        ''' interleaved user then date in the element sequence.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True, Order:=14)>  _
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

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True, Order:=16)>  _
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
        ''' LeadTime takes Order 17, the highest in M_Branch; a new branch member would take 18 to
        ''' keep the current layout.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=17)>  _
        Public Property LeadTime() As Integer
            Get
                Return Me.leadTimeField
            End Get
            Set
                Me.leadTimeField = value
                ' The event fires even when LeadTime is set to the same number, so listeners that
                ' recompute on change should tolerate repeats.
                Me.RaisePropertyChanged("LeadTime")
            End Set
        End Property
    End Class

    '''<summary>
    '''Wrapper around a collection of sub regions.
    '''</summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class SubRegionList
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged

        ''' <summary>
        ''' As with BranchList, the array is held by reference, so editing its elements in place
        ''' gives no notification on the list.
        ''' </summary>
        Private subregionField() As M_SubRegion

        ''' <summary>
        ''' The wrapper element is named subregion after the property; an empty array yields an
        ''' empty wrapper and Nothing yields no element at all.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=0)>  _
        Public Property subregion() As M_SubRegion()
            Get
                Return Me.subregionField
            End Get
            Set
                Me.subregionField = value
                ' The raised name subregion is lowercase to match the property name exactly.
                Me.RaisePropertyChanged("subregion")
            End Set
        End Property

        ''' <summary>
        ''' SubRegionList inherits Object, so it carries its own event and raise helper instead of
        ''' the ones EntityObject passes to the entity types.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' With no handlers attached this raise is a no-op; with handlers, they run before the
            ' setter returns.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class

    '''<summary>
    '''Sub Region domain object.
    '''</summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class M_SubRegion
        Inherits EntityObject

        ''' <summary>
        ''' SubRegionID is the string key that M_Branch.SubRegionID can hold, though neither class
        ''' enforces the link.
        ''' </summary>
        Private subRegionIDField As String

        Private subRegionNameField As String

        ''' <summary>
        ''' RegionID is a plain string; nothing here checks it against any region record.
        ''' </summary>
        Private regionIDField As String

        Private entryUserField As String

        Private entryDateField As System.Nullable(Of Date)

        Private updateUserField As String

        Private updateDateField As System.Nullable(Of Date)

        ''' <summary>
        ''' Order runs 0 through 6 across the seven members of M_SubRegion, with the two dates the
        ''' only IsNullable members.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property SubRegionID() As String
            Get
                Return Me.subRegionIDField
            End Get
            Set
                Me.subRegionIDField = value
                Me.RaisePropertyChanged("SubRegionID")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property SubRegionName() As String
            Get
                Return Me.subRegionNameField
            End Get
            Set
                Me.subRegionNameField = value
                Me.RaisePropertyChanged("SubRegionName")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property RegionID() As String
            Get
                Return Me.regionIDField
            End Get
            Set
                Me.regionIDField = value
                Me.RaisePropertyChanged("RegionID")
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

        ''' <summary>
        ''' A Nothing EntryDate is written as a nil element, while a Nothing EntryUser before it is
        ''' omitted.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True, Order:=4)>  _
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

        ''' <summary>
        ''' UpdateDate at Order 6 is the last element of M_SubRegion, so a new member would take
        ''' Order 7.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True, Order:=6)>  _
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
    ''' XmlIncludeAttribute tells the serializer about each derived type it may find behind a member
    ''' typed as this root or as EntityObject, so it can write and read the matching xsi:type; a new
    ''' entity that is not added to this list fails with InvalidOperationException when serialized
    ''' through such a member. MustInherit means StructuralObject itself is never created, only its
    ''' subclasses.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(M_UserAccessGroup)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(M_Supplier)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(M_PriceList)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(EntityObject)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(X_Device)),  _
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
     System.Xml.Serialization.XmlIncludeAttribute(GetType(X_BranchPing2))>  _
    Public MustInherit Class StructuralObject
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged

        ''' <summary>
        ''' The event is declared once here for the types that derive from this root, so they need
        ''' no event of their own.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        ''' <summary>
        ''' Protected limits raising to this type and its subclasses, so code outside the hierarchy
        ''' can subscribe but cannot raise notifications on an entity.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' The sender passed is the entity itself and the name comes from the caller unchecked,
            ' so a misspelled name reaches listeners as given.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class

End Namespace
