' Defines XML-serializable data records for item categories, category types, units of measure and
' users, plus list wrappers that each carry one array of those records. XmlSerializer writes each
' wrapper's array as one element named after the array property, with one child element per
' record, named after the record's type. UserList nests one level deeper: each UserData pairs a
' single M_User header with arrays of M_UserBranch and M_UserAccessGroup rows. Every setter stores
' the value first and then reports the change by name, so listeners see whole assignments but not
' in-place edits of array contents. The order of elements in the XML comes from each member's
' Order value, not from the order of declarations.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Xml.Serialization

Namespace ServiceImEx

    ''' <summary>
    ''' Wrapper that carries I_ItemCategory records as one array. The XmlType namespace applies to
    ''' this type's elements, so a peer must use the same namespace for its elements to bind to
    ''' these members when deserializing. DebuggerStepThrough makes the debugger step over these
    ''' accessors instead of entering them.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class ItemCategoryList
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged

        ''' <summary>
        ''' Holds Nothing until it is assigned or deserialized. Readers of itemCategory must
        ''' therefore handle Nothing as well as a zero-length array.
        ''' </summary>
        Private itemCategoryField() As I_ItemCategory

        ''' <summary>
        ''' Serialized as an itemCategory element wrapping one I_ItemCategory element per entry; two
        ''' categories, for example, give one wrapper with two children. A Nothing array is left out
        ''' of the output. Because Order is set here, XmlSerializer requires an Order value on any
        ''' serialized member added to this class later.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=0)>  _
        Public Property itemCategory() As I_ItemCategory()
            Get
                ' Returns the stored array itself, not a copy. A caller that replaces an element
                ' in it changes this object without raising PropertyChanged.
                Return Me.itemCategoryField
            End Get
            Set(ByVal value As I_ItemCategory())
                Me.itemCategoryField = value
                ' The literal must equal the property name exactly, including its lower-case first
                ' letter, or listeners that filter by name will miss the change. The event is
                ' raised even when the same array is assigned again.
                Me.RaisePropertyChanged("itemCategory")
            End Set
        End Property

        ''' <summary>
        ''' Implementing INotifyPropertyChanged lets binding code subscribe. When nothing is
        ''' subscribed, RaiseEvent in Visual Basic does nothing, so callers need no null check.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        ''' <summary>
        ''' Protected, so derived types can report their own property changes through the same
        ''' event. Each call passes this instance as the sender and a new PropertyChangedEventArgs
        ''' carrying the given name.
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
    Partial Public Class I_ItemCategory
        Inherits EntityObject

        ''' <summary>
        ''' One category record. CategoryType is a plain string, and nothing here ties it to an
        ''' I_ItemCategoryType with the same value, so keeping the two lists consistent is up to
        ''' whatever fills them.
        ''' </summary>
        Private categoryIDField As String

        Private categoryNameField As String

        Private categoryTypeField As String

        Private entryUserField As String

        ''' <summary>
        ''' Nullable, so an unset entry date stays distinguishable from Date.MinValue; the field
        ''' starts as Nothing.
        ''' </summary>
        Private entryDateField As System.Nullable(Of Date)

        Private updateUserField As String

        Private updateDateField As System.Nullable(Of Date)

        ''' <summary>
        ''' Order 0 puts CategoryID first inside each I_ItemCategory element. A String left as
        ''' Nothing is omitted from the XML. An absent element leaves the property Nothing after
        ''' reading, while an empty element reads back as an empty string.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property CategoryID() As String
            Get
                Return Me.categoryIDField
            End Get
            Set(ByVal value As String)
                Me.categoryIDField = value
                ' Like every setter here, this passes the property name as a string literal.
                ' Renaming the property without changing the literal leaves listeners watching the
                ' old name.
                Me.RaisePropertyChanged("CategoryID")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property CategoryName() As String
            Get
                Return Me.categoryNameField
            End Get
            Set(ByVal value As String)
                Me.categoryNameField = value
                Me.RaisePropertyChanged("CategoryName")
            End Set
        End Property

        ''' <summary>
        ''' CategoryType is written at Order 2, after CategoryName and before the audit members.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property CategoryType() As String
            Get
                Return Me.categoryTypeField
            End Get
            Set(ByVal value As String)
                Me.categoryTypeField = value
                Me.RaisePropertyChanged("CategoryType")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property EntryUser() As String
            Get
                Return Me.entryUserField
            End Get
            Set(ByVal value As String)
                Me.entryUserField = value
                Me.RaisePropertyChanged("EntryUser")
            End Set
        End Property

        ''' <summary>
        ''' IsNullable makes a Nothing date serialize as an EntryDate element marked xsi:nil instead
        ''' of dropping it, so the element is present either way. A set value is written in
        ''' xs:dateTime form.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=4)>  _
        Public Property EntryDate() As System.Nullable(Of Date)
            Get
                Return Me.entryDateField
            End Get
            Set(ByVal value As System.Nullable(Of Date))
                Me.entryDateField = value
                Me.RaisePropertyChanged("EntryDate")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
        Public Property UpdateUser() As String
            Get
                Return Me.updateUserField
            End Get
            Set(ByVal value As String)
                Me.updateUserField = value
                Me.RaisePropertyChanged("UpdateUser")
            End Set
        End Property

        ''' <summary>
        ''' Handles Nothing the same way as EntryDate. At Order 6 it is the last element in each
        ''' category record.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=6)>  _
        Public Property UpdateDate() As System.Nullable(Of Date)
            Get
                Return Me.updateDateField
            End Get
            Set(ByVal value As System.Nullable(Of Date))
                Me.updateDateField = value
                Me.RaisePropertyChanged("UpdateDate")
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Same wrapper pattern as ItemCategoryList, for I_ItemCategoryType records. The array element
    ''' is named itemCategoryType after the property, and each child is named I_ItemCategoryType
    ''' after the item type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class ItemCategoryTypeList
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged

        ''' <summary>
        ''' Nothing until assigned. A zero-length array, by contrast, serializes as an empty
        ''' itemCategoryType element rather than being omitted.
        ''' </summary>
        Private itemCategoryTypeField() As I_ItemCategoryType

        <System.Xml.Serialization.XmlArrayAttribute(Order:=0)>  _
        Public Property itemCategoryType() As I_ItemCategoryType()
            Get
                Return Me.itemCategoryTypeField
            End Get
            Set(ByVal value As I_ItemCategoryType())
                Me.itemCategoryTypeField = value
                ' The string literal must keep the property's lower-case spelling for name-based
                ' listeners to match it.
                Me.RaisePropertyChanged("itemCategoryType")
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
    Partial Public Class I_ItemCategoryType
        Inherits EntityObject

        ''' <summary>
        ''' Holds the CategoryType key that I_ItemCategory records also carry. This class does not
        ''' check that the value is unique across a list.
        ''' </summary>
        Private categoryTypeField As String

        Private categoryTypeNameField As String

        Private entryUserField As String

        Private entryDateField As System.Nullable(Of Date)

        Private updateUserField As String

        Private updateDateField As System.Nullable(Of Date)

        ''' <summary>
        ''' Order 0 makes CategoryType the first element of each category-type record.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property CategoryType() As String
            Get
                Return Me.categoryTypeField
            End Get
            Set(ByVal value As String)
                Me.categoryTypeField = value
                Me.RaisePropertyChanged("CategoryType")
            End Set
        End Property

        ''' <summary>
        ''' CategoryTypeName follows the key at Order 1.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property CategoryTypeName() As String
            Get
                Return Me.categoryTypeNameField
            End Get
            Set(ByVal value As String)
                Me.categoryTypeNameField = value
                Me.RaisePropertyChanged("CategoryTypeName")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property EntryUser() As String
            Get
                Return Me.entryUserField
            End Get
            Set(ByVal value As String)
                Me.entryUserField = value
                Me.RaisePropertyChanged("EntryUser")
            End Set
        End Property

        ''' <summary>
        ''' Order values count per type, so EntryDate is 3 here but 4 in I_ItemCategory, where
        ''' CategoryName sits in between. A Nothing value is written as a nil element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=3)>  _
        Public Property EntryDate() As System.Nullable(Of Date)
            Get
                Return Me.entryDateField
            End Get
            Set(ByVal value As System.Nullable(Of Date))
                Me.entryDateField = value
                Me.RaisePropertyChanged("EntryDate")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property UpdateUser() As String
            Get
                Return Me.updateUserField
            End Get
            Set(ByVal value As String)
                Me.updateUserField = value
                Me.RaisePropertyChanged("UpdateUser")
            End Set
        End Property

        ''' <summary>
        ''' At Order 5 this is the last element of the record. Nothing is written as xsi:nil, as
        ''' with EntryDate.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=5)>  _
        Public Property UpdateDate() As System.Nullable(Of Date)
            Get
                Return Me.updateDateField
            End Get
            Set(ByVal value As System.Nullable(Of Date))
                Me.updateDateField = value
                Me.RaisePropertyChanged("UpdateDate")
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Wrapper for I_UnitOfMeasure records whose array property is named uom. XML names are
    ''' case-sensitive, so the wrapper element uom is distinct from the UOM element inside each
    ''' record.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class UOMList
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged

        ''' <summary>
        ''' Nothing until assigned, in which case the uom element is omitted from the output.
        ''' </summary>
        Private uomField() As I_UnitOfMeasure

        <System.Xml.Serialization.XmlArrayAttribute(Order:=0)>  _
        Public Property uom() As I_UnitOfMeasure()
            Get
                Return Me.uomField
            End Get
            Set(ByVal value As I_UnitOfMeasure())
                Me.uomField = value
                ' The literal uses the lower-case property name uom, not the UOM name used inside
                ' each record.
                Me.RaisePropertyChanged("uom")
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
    Partial Public Class I_UnitOfMeasure
        Inherits EntityObject

        ''' <summary>
        ''' Holds only the unit code and the last-update stamp. There are no entry-user or
        ''' entry-date members, so Order here runs from 0 to 2.
        ''' </summary>
        Private uOMField As String

        Private updateUserField As String

        Private updateDateField As System.Nullable(Of Date)

        ''' <summary>
        ''' Serialized as a UOM element at Order 0. The backing field's differing capitalization has
        ''' no effect on the XML, because the serializer uses the property name.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property UOM() As String
            Get
                Return Me.uOMField
            End Get
            Set(ByVal value As String)
                Me.uOMField = value
                Me.RaisePropertyChanged("UOM")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property UpdateUser() As String
            Get
                Return Me.updateUserField
            End Get
            Set(ByVal value As String)
                Me.updateUserField = value
                Me.RaisePropertyChanged("UpdateUser")
            End Set
        End Property

        ''' <summary>
        ''' Nothing is written as a nil UpdateDate element, not omitted.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=2)>  _
        Public Property UpdateDate() As System.Nullable(Of Date)
            Get
                Return Me.updateDateField
            End Get
            Set(ByVal value As System.Nullable(Of Date))
                Me.updateDateField = value
                Me.RaisePropertyChanged("UpdateDate")
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Groups one user's header record with that user's branch and access-group rows under a single
    ''' element. Nothing here checks that the UserId in each row matches header.UserId.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class UserData
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged

        ''' <summary>
        ''' A single M_User, not an array.
        ''' </summary>
        Private headerField As M_User

        ''' <summary>
        ''' Branch links for the user. Nothing and a zero-length array serialize differently: the
        ''' first is omitted, the second is written as an empty element.
        ''' </summary>
        Private branchesField() As M_UserBranch

        ''' <summary>
        ''' Access-group rows for the user, with the same Nothing-versus-empty behavior as
        ''' branchesField.
        ''' </summary>
        Private accessGroupsField() As M_UserAccessGroup

        ''' <summary>
        ''' XmlElement rather than XmlArray, so the header element directly contains the M_User
        ''' fields with no extra wrapper. It comes first at Order 0, and a Nothing header is
        ''' omitted.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property header() As M_User
            Get
                Return Me.headerField
            End Get
            Set(ByVal value As M_User)
                Me.headerField = value
                Me.RaisePropertyChanged("header")
            End Set
        End Property

        ''' <summary>
        ''' Written as a branches element holding one M_UserBranch child per entry, after the
        ''' header.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=1)>  _
        Public Property branches() As M_UserBranch()
            Get
                Return Me.branchesField
            End Get
            Set(ByVal value As M_UserBranch())
                Me.branchesField = value
                Me.RaisePropertyChanged("branches")
            End Set
        End Property

        ''' <summary>
        ''' Written last as an accessGroups element holding one M_UserAccessGroup child per entry.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=2)>  _
        Public Property accessGroups() As M_UserAccessGroup()
            Get
                Return Me.accessGroupsField
            End Get
            Set(ByVal value As M_UserAccessGroup())
                Me.accessGroupsField = value
                ' Raised only on assignment of a new array; editing an existing element does not
                ' reach this setter.
                Me.RaisePropertyChanged("accessGroups")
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
    Partial Public Class M_User
        Inherits EntityObject

        ''' <summary>
        ''' Header record for a user. Its thirteen properties take Order 0 through 12, which fixes
        ''' the sequence of child elements inside the header element.
        ''' </summary>
        Private userIdField As String

        Private usernameField As String

        Private passwordField As String

        Private joinDateField As System.Nullable(Of Date)

        Private noKTPField As String

        Private addressField As String

        Private phone1Field As String

        Private phone2Field As String

        ''' <summary>
        ''' Nullable(Of Integer), so Nothing means the value was never set; it serializes as a nil
        ''' Active element. The meaning of specific integer values is not defined in this class.
        ''' </summary>
        Private activeField As System.Nullable(Of Integer)

        Private entryUserField As String

        Private entryDateField As System.Nullable(Of Date)

        Private updateUserField As String

        Private updateDateField As System.Nullable(Of Date)

        ''' <summary>
        ''' UserId comes first at Order 0. M_UserBranch and M_UserAccessGroup carry their own UserId
        ''' copies that are not synchronized with this one.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property UserId() As String
            Get
                Return Me.userIdField
            End Get
            Set(ByVal value As String)
                Me.userIdField = value
                Me.RaisePropertyChanged("UserId")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property Username() As String
            Get
                Return Me.usernameField
            End Get
            Set(ByVal value As String)
                Me.usernameField = value
                Me.RaisePropertyChanged("Username")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property Password() As String
            Get
                Return Me.passwordField
            End Get
            Set(ByVal value As String)
                Me.passwordField = value
                Me.RaisePropertyChanged("Password")
            End Set
        End Property

        ''' <summary>
        ''' Nullable with IsNullable, so a missing join date is sent as a nil element rather than
        ''' omitted.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=3)>  _
        Public Property JoinDate() As System.Nullable(Of Date)
            Get
                Return Me.joinDateField
            End Get
            Set(ByVal value As System.Nullable(Of Date))
                Me.joinDateField = value
                Me.RaisePropertyChanged("JoinDate")
            End Set
        End Property

        ''' <summary>
        ''' NoKTP is a plain String at Order 4; like other Strings here, it is omitted when Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property NoKTP() As String
            Get
                Return Me.noKTPField
            End Get
            Set(ByVal value As String)
                Me.noKTPField = value
                Me.RaisePropertyChanged("NoKTP")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
        Public Property Address() As String
            Get
                Return Me.addressField
            End Get
            Set(ByVal value As String)
                Me.addressField = value
                Me.RaisePropertyChanged("Address")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
        Public Property Phone1() As String
            Get
                Return Me.phone1Field
            End Get
            Set(ByVal value As String)
                Me.phone1Field = value
                Me.RaisePropertyChanged("Phone1")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=7)>  _
        Public Property Phone2() As String
            Get
                Return Me.phone2Field
            End Get
            Set(ByVal value As String)
                Me.phone2Field = value
                Me.RaisePropertyChanged("Phone2")
            End Set
        End Property

        ''' <summary>
        ''' IsNullable lets a Nothing value travel as xsi:nil, so a receiver can tell "unset" apart
        ''' from a missing element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=8)>  _
        Public Property Active() As System.Nullable(Of Integer)
            Get
                Return Me.activeField
            End Get
            Set(ByVal value As System.Nullable(Of Integer))
                Me.activeField = value
                Me.RaisePropertyChanged("Active")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=9)>  _
        Public Property EntryUser() As String
            Get
                Return Me.entryUserField
            End Get
            Set(ByVal value As String)
                Me.entryUserField = value
                Me.RaisePropertyChanged("EntryUser")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=10)>  _
        Public Property EntryDate() As System.Nullable(Of Date)
            Get
                Return Me.entryDateField
            End Get
            Set(ByVal value As System.Nullable(Of Date))
                Me.entryDateField = value
                Me.RaisePropertyChanged("EntryDate")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=11)>  _
        Public Property UpdateUser() As String
            Get
                Return Me.updateUserField
            End Get
            Set(ByVal value As String)
                Me.updateUserField = value
                Me.RaisePropertyChanged("UpdateUser")
            End Set
        End Property

        ''' <summary>
        ''' Order 12 places this last in the header. Adding a member after it needs the next Order
        ''' value to keep the sequence explicit.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=12)>  _
        Public Property UpdateDate() As System.Nullable(Of Date)
            Get
                Return Me.updateDateField
            End Get
            Set(ByVal value As System.Nullable(Of Date))
                Me.updateDateField = value
                Me.RaisePropertyChanged("UpdateDate")
            End Set
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Partial Public Class M_UserBranch
        Inherits EntityObject

        ''' <summary>
        ''' One user-to-branch link row. The pair of UserId and BranchID is the payload; duplicates
        ''' within an array are not checked here.
        ''' </summary>
        Private userIdField As String

        Private branchIDField As String

        Private updateUserField As String

        Private updateDateField As System.Nullable(Of Date)

        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property UserId() As String
            Get
                Return Me.userIdField
            End Get
            Set(ByVal value As String)
                Me.userIdField = value
                Me.RaisePropertyChanged("UserId")
            End Set
        End Property

        ''' <summary>
        ''' BranchID follows UserId at Order 1.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property BranchID() As String
            Get
                Return Me.branchIDField
            End Get
            Set(ByVal value As String)
                Me.branchIDField = value
                Me.RaisePropertyChanged("BranchID")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property UpdateUser() As String
            Get
                Return Me.updateUserField
            End Get
            Set(ByVal value As String)
                Me.updateUserField = value
                Me.RaisePropertyChanged("UpdateUser")
            End Set
        End Property

        ''' <summary>
        ''' Nothing is serialized as a nil element, matching the other audit dates.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=3)>  _
        Public Property UpdateDate() As System.Nullable(Of Date)
            Get
                Return Me.updateDateField
            End Get
            Set(ByVal value As System.Nullable(Of Date))
                Me.updateDateField = value
                Me.RaisePropertyChanged("UpdateDate")
            End Set
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Partial Public Class M_UserAccessGroup
        Inherits EntityObject

        ''' <summary>
        ''' One user-to-access-group link row, with the same four-member layout as M_UserBranch.
        ''' </summary>
        Private userIdField As String

        Private aksesGroupCodeField As String

        Private updateUserField As String

        Private updateDateField As System.Nullable(Of Date)

        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property UserId() As String
            Get
                Return Me.userIdField
            End Get
            Set(ByVal value As String)
                Me.userIdField = value
                Me.RaisePropertyChanged("UserId")
            End Set
        End Property

        ''' <summary>
        ''' AksesGroupCode keeps that exact spelling as its element name at Order 1. Renaming the
        ''' property would change the XML element name.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property AksesGroupCode() As String
            Get
                Return Me.aksesGroupCodeField
            End Get
            Set(ByVal value As String)
                Me.aksesGroupCodeField = value
                Me.RaisePropertyChanged("AksesGroupCode")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property UpdateUser() As String
            Get
                Return Me.updateUserField
            End Get
            Set(ByVal value As String)
                Me.updateUserField = value
                Me.RaisePropertyChanged("UpdateUser")
            End Set
        End Property

        ''' <summary>
        ''' Last element of the row; Nothing is written as a nil element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=3)>  _
        Public Property UpdateDate() As System.Nullable(Of Date)
            Get
                Return Me.updateDateField
            End Get
            Set(ByVal value As System.Nullable(Of Date))
                Me.updateDateField = value
                Me.RaisePropertyChanged("UpdateDate")
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Top-level wrapper holding an array of UserData. A list of three users produces one user
    ''' element containing three UserData elements, each with its own header, branches and
    ''' accessGroups.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class UserList
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged

        ''' <summary>
        ''' Nothing until assigned, in which case the whole user element is omitted.
        ''' </summary>
        Private userField() As UserData

        ''' <summary>
        ''' The wrapper element takes the lower-case name user from this property, while each child
        ''' takes the name UserData from the item type.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=0)>  _
        Public Property user() As UserData()
            Get
                Return Me.userField
            End Get
            Set(ByVal value As UserData())
                Me.userField = value
                ' Raised only when a new array is assigned, not when its contents change.
                Me.RaisePropertyChanged("user")
            End Set
        End Property

        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        ''' <summary>
        ''' Same helper as in the other wrappers; derived types can call it to report their own
        ''' property changes.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class

End Namespace
