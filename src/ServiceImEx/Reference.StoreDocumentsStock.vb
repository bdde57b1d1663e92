Option Strict On
Option Explicit On


Namespace ServiceImEx
    
    ''' <summary>
    ''' Batch of goods request documents carried by getPB and putPB. Each entry holds one header and
    ''' its own lines.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class PBList
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private pbField() As PBData
        
        ''' <summary>
        ''' The wrapper element is named pb, as written. A Nothing array is left out and an empty
        ''' one is written as an empty wrapper, so readers must handle both.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=0)>  _
        Public Property pb() As PBData()
            Get
                Return Me.pbField
            End Get
            Set
                Me.pbField = value
                Me.RaisePropertyChanged("pb")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' One goods request document: the T_PermintaanBarang header and its T_PermintaanBarangDetail
    ''' lines, written as elements 0 and 1.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class PBData
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private headerField As T_PermintaanBarang
        
        Private detailsField() As T_PermintaanBarangDetail
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property header() As T_PermintaanBarang
            Get
                Return Me.headerField
            End Get
            Set
                Me.headerField = value
                Me.RaisePropertyChanged("header")
            End Set
        End Property
        
        ''' <summary>
        ''' Nothing here checks that each line carries the header's number; the caller keeps them
        ''' consistent.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=1)>  _
        Public Property details() As T_PermintaanBarangDetail()
            Get
                Return Me.detailsField
            End Get
            Set
                Me.detailsField = value
                Me.RaisePropertyChanged("details")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Goods request header. imex_Export sends the requests of the requesting branch
    ''' (FromBranchId); imex_Import inserts the ones getPB returns.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Partial Public Class T_PermintaanBarang
        Inherits EntityObject
        
        Private pBNoField As String
        
        Private fromBranchIdField As String
        
        Private stsPostedField As System.Nullable(Of Short)
        
        Private exportedFileNoField As String
        
        Private uploadDateTimeField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' Key of T_PermintaanBarang. T_Transfer.PBNo refers to it.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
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
        ''' imex_SelectHeader picks the rows of one branch by this column.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property FromBranchId() As String
            Get
                Return Me.fromBranchIdField
            End Get
            Set
                Me.fromBranchIdField = value
                Me.RaisePropertyChanged("FromBranchId")
            End Set
        End Property
        
        ''' <summary>
        ''' imex_SelectHeader sends only rows where this is 1. imex_FillData falls back to an
        ''' Integer conversion when the column does not come back as a Short.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=2)>  _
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
        ''' imex_SelectHeader sends only rows where this and UploadDateTime are both NULL, and
        ''' imex_UpdateExport stamps both once the service confirms the row. imex_SQLFields and
        ''' imex_FillData skip both, so they are never read into the object from the database.
        ''' </summary>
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
    ''' One line of a goods request.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Partial Public Class T_PermintaanBarangDetail
        Inherits EntityObject
        
        Private iDField As Integer
        
        Private pBNoField As String
        
        Private itemIDField As String
        
        Private exportedFileNoField As String
        
        Private uploadDateTimeField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' Identity of the line. imex_SQLFields and imex_FillData skip ID, so it is neither
        ''' selected for export nor inserted on import, and goes out as 0.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property ID() As Integer
            Get
                Return Me.iDField
            End Get
            Set
                Me.iDField = value
                Me.RaisePropertyChanged("ID")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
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
        ''' With PBNo, the key imex_Import checks before inserting a line.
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
        
        ''' <summary>
        ''' imex_UpdateExport stamps this and UploadDateTime on every line of a confirmed document,
        ''' matching on PBNo.
        ''' </summary>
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
    ''' Batch of transfers carried by getTransfer and putTransfer.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class TransferList
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private transferField() As TransferData
        
        ''' <summary>
        ''' Read by imex_Import as res16a.transfer and filled by imex_Export.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=0)>  _
        Public Property transfer() As TransferData()
            Get
                Return Me.transferField
            End Get
            Set
                Me.transferField = value
                Me.RaisePropertyChanged("transfer")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' One line of a transfer between branches.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Partial Public Class T_TransferDetail
        Inherits EntityObject
        
        Private iDField As Integer
        
        Private transNoField As String
        
        Private itemIDField As String
        
        Private exportedFileNoField As String
        
        Private uploadDateTimeField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' Identity of the line. imex_SQLFields and imex_FillData skip ID, so it is neither
        ''' selected for export nor inserted on import, and goes out as 0.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property ID() As Integer
            Get
                Return Me.iDField
            End Get
            Set
                Me.iDField = value
                Me.RaisePropertyChanged("ID")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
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
        ''' With TransNo, the key imex_Import checks before inserting a line.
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
        
        ''' <summary>
        ''' imex_UpdateExport stamps this and UploadDateTime on every line of a confirmed document,
        ''' matching on TransNo.
        ''' </summary>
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
    ''' One production: the T_Production header and its T_ProductionDetail lines, written as
    ''' elements 0 and 1.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class ProductionData
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private headerField As T_Production
        
        Private detailsField() As T_ProductionDetail
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property header() As T_Production
            Get
                Return Me.headerField
            End Get
            Set
                Me.headerField = value
                Me.RaisePropertyChanged("header")
            End Set
        End Property
        
        ''' <summary>
        ''' imex_Export selects these lines by ProductionNo, using the header's ProdNo as the value.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=1)>  _
        Public Property details() As T_ProductionDetail()
            Get
                Return Me.detailsField
            End Get
            Set
                Me.detailsField = value
                Me.RaisePropertyChanged("details")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Production header sent by imex_Export with putProduction.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Partial Public Class T_Production
        Inherits EntityObject
        
        Private prodNoField As String
        
        Private productionNoField As String
        
        Private branchIdField As String
        
        Private stsPostedField As System.Nullable(Of Short)
        
        Private exportedFileNoField As String
        
        Private uploadDateTimeField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' Number of the production as imex_Export reads it; its lines are selected by ProductionNo
        ''' = ProdNo.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property ProdNo() As String
            Get
                Return Me.prodNoField
            End Get
            Set
                Me.prodNoField = value
                Me.RaisePropertyChanged("ProdNo")
            End Set
        End Property
        
        ''' <summary>
        ''' imex_UpdateExport marks T_Production by this column with the id the service confirms.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property ProductionNo() As String
            Get
                Return Me.productionNoField
            End Get
            Set
                Me.productionNoField = value
                Me.RaisePropertyChanged("ProductionNo")
            End Set
        End Property
        
        ''' <summary>
        ''' imex_SelectHeader picks the rows of one branch by this column.
        ''' </summary>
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
        
        ''' <summary>
        ''' imex_SelectHeader sends only rows where this is 1. imex_FillData falls back to an
        ''' Integer conversion when the column does not come back as a Short.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=3)>  _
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
        ''' imex_SelectHeader sends only rows where this and UploadDateTime are both NULL, and
        ''' imex_UpdateExport stamps both once the service confirms the row. imex_SQLFields and
        ''' imex_FillData skip both, so they are never read into the object from the database.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property ExportedFileNo() As String
            Get
                Return Me.exportedFileNoField
            End Get
            Set
                Me.exportedFileNoField = value
                Me.RaisePropertyChanged("ExportedFileNo")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=5)>  _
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
    ''' One line of a production.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Partial Public Class T_ProductionDetail
        Inherits EntityObject
        
        Private iDField As Integer
        
        Private productionNoField As String
        
        Private exportedFileNoField As String
        
        Private uploadDateTimeField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' Identity of the line. imex_SQLFields and imex_FillData skip ID, so it is neither
        ''' selected for export nor inserted on import, and goes out as 0.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property ID() As Integer
            Get
                Return Me.iDField
            End Get
            Set
                Me.iDField = value
                Me.RaisePropertyChanged("ID")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property ProductionNo() As String
            Get
                Return Me.productionNoField
            End Get
            Set
                Me.productionNoField = value
                Me.RaisePropertyChanged("ProductionNo")
            End Set
        End Property
        
        ''' <summary>
        ''' imex_UpdateExport stamps this and UploadDateTime on every line of a confirmed document,
        ''' matching on ProductionNo.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property ExportedFileNo() As String
            Get
                Return Me.exportedFileNoField
            End Get
            Set
                Me.exportedFileNoField = value
                Me.RaisePropertyChanged("ExportedFileNo")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=3)>  _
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
    ''' Batch of own use documents carried by putOwnUse. Each entry holds one header and its own
    ''' lines.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class OwnUseList
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private ownUseField() As OwnUseData
        
        ''' <summary>
        ''' The wrapper element is named ownUse, as written. A Nothing array is left out and an
        ''' empty one is written as an empty wrapper, so readers must handle both.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=0)>  _
        Public Property ownUse() As OwnUseData()
            Get
                Return Me.ownUseField
            End Get
            Set
                Me.ownUseField = value
                Me.RaisePropertyChanged("ownUse")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' One own use document: the T_OwnUse header and its T_OwnUseDetail lines, written as elements
    ''' 0 and 1.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class OwnUseData
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private headerField As T_OwnUse
        
        Private detailsField() As T_OwnUseDetail
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property header() As T_OwnUse
            Get
                Return Me.headerField
            End Get
            Set
                Me.headerField = value
                Me.RaisePropertyChanged("header")
            End Set
        End Property
        
        ''' <summary>
        ''' Nothing here checks that each line carries the header's number; the caller keeps them
        ''' consistent.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=1)>  _
        Public Property details() As T_OwnUseDetail()
            Get
                Return Me.detailsField
            End Get
            Set
                Me.detailsField = value
                Me.RaisePropertyChanged("details")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Own use header sent by imex_Export.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Partial Public Class T_OwnUse
        Inherits EntityObject
        
        Private ownUseNoField As String
        
        Private branchIDField As String
        
        Private stsPostedField As System.Nullable(Of Short)
        
        Private exportedFileNoField As String
        
        Private uploadDateTimeField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' Key of T_OwnUse and the id the service confirms.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property OwnUseNo() As String
            Get
                Return Me.ownUseNoField
            End Get
            Set
                Me.ownUseNoField = value
                Me.RaisePropertyChanged("OwnUseNo")
            End Set
        End Property
        
        ''' <summary>
        ''' imex_SelectHeader picks the rows of one branch by this column.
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
        
        ''' <summary>
        ''' imex_SelectHeader sends only rows where this is 1. imex_FillData falls back to an
        ''' Integer conversion when the column does not come back as a Short.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=2)>  _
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
        ''' imex_SelectHeader sends only rows where this and UploadDateTime are both NULL, and
        ''' imex_UpdateExport stamps both once the service confirms the row. imex_SQLFields and
        ''' imex_FillData skip both, so they are never read into the object from the database.
        ''' </summary>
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
    ''' One line of an own use document.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Partial Public Class T_OwnUseDetail
        Inherits EntityObject
        
        Private iDField As Integer
        
        Private ownUseNoField As String
        
        Private exportedFileNoField As String
        
        Private uploadDateTimeField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' Identity of the line. imex_SQLFields and imex_FillData skip ID, so it is neither
        ''' selected for export nor inserted on import, and goes out as 0.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property ID() As Integer
            Get
                Return Me.iDField
            End Get
            Set
                Me.iDField = value
                Me.RaisePropertyChanged("ID")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property OwnUseNo() As String
            Get
                Return Me.ownUseNoField
            End Get
            Set
                Me.ownUseNoField = value
                Me.RaisePropertyChanged("OwnUseNo")
            End Set
        End Property
        
        ''' <summary>
        ''' imex_UpdateExport stamps this and UploadDateTime on every line of a confirmed document,
        ''' matching on OwnUseNo.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property ExportedFileNo() As String
            Get
                Return Me.exportedFileNoField
            End Get
            Set
                Me.exportedFileNoField = value
                Me.RaisePropertyChanged("ExportedFileNo")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=3)>  _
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
    ''' Batch of stock reconcile documents carried by putReconcile. Each entry holds one header and
    ''' its own lines.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class ReconcileList
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private reconcileField() As ReconcileData
        
        ''' <summary>
        ''' The wrapper element is named reconcile, as written. A Nothing array is left out and an
        ''' empty one is written as an empty wrapper, so readers must handle both.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=0)>  _
        Public Property reconcile() As ReconcileData()
            Get
                Return Me.reconcileField
            End Get
            Set
                Me.reconcileField = value
                Me.RaisePropertyChanged("reconcile")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' One stock reconcile document: the T_Reconcile header and its T_ReconcileDetail lines,
    ''' written as elements 0 and 1.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class ReconcileData
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private headerField As T_Reconcile
        
        Private detailsField() As T_ReconcileDetail
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property header() As T_Reconcile
            Get
                Return Me.headerField
            End Get
            Set
                Me.headerField = value
                Me.RaisePropertyChanged("header")
            End Set
        End Property
        
        ''' <summary>
        ''' Nothing here checks that each line carries the header's number; the caller keeps them
        ''' consistent.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=1)>  _
        Public Property details() As T_ReconcileDetail()
            Get
                Return Me.detailsField
            End Get
            Set
                Me.detailsField = value
                Me.RaisePropertyChanged("details")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Stock reconcile header sent by imex_Export.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Partial Public Class T_Reconcile
        Inherits EntityObject
        
        Private reconcileNoField As String
        
        Private branchIDField As String
        
        Private stsPostedField As System.Nullable(Of Short)
        
        Private exportedFileNoField As String
        
        Private uploadDateTimeField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' Key of T_Reconcile and the id the service confirms.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property ReconcileNo() As String
            Get
                Return Me.reconcileNoField
            End Get
            Set
                Me.reconcileNoField = value
                Me.RaisePropertyChanged("ReconcileNo")
            End Set
        End Property
        
        ''' <summary>
        ''' imex_SelectHeader picks the rows of one branch by this column.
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
        
        ''' <summary>
        ''' imex_SelectHeader sends only rows where this is 1. imex_FillData falls back to an
        ''' Integer conversion when the column does not come back as a Short.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=2)>  _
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
        ''' imex_SelectHeader sends only rows where this and UploadDateTime are both NULL, and
        ''' imex_UpdateExport stamps both once the service confirms the row. imex_SQLFields and
        ''' imex_FillData skip both, so they are never read into the object from the database.
        ''' </summary>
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
    ''' One line of a stock reconcile.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Partial Public Class T_ReconcileDetail
        Inherits EntityObject
        
        Private iDField As Integer
        
        Private reconcileNoField As String
        
        Private qtyDiffField As System.Nullable(Of Double)
        
        Private exportedFileNoField As String
        
        Private uploadDateTimeField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' Identity of the line. imex_SQLFields and imex_FillData skip ID, so it is neither
        ''' selected for export nor inserted on import, and goes out as 0.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property ID() As Integer
            Get
                Return Me.iDField
            End Get
            Set
                Me.iDField = value
                Me.RaisePropertyChanged("ID")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property ReconcileNo() As String
            Get
                Return Me.reconcileNoField
            End Get
            Set
                Me.reconcileNoField = value
                Me.RaisePropertyChanged("ReconcileNo")
            End Set
        End Property
        
        ''' <summary>
        ''' imex_Export sends only the lines where this is not 0.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=2)>  _
        Public Property QtyDiff() As System.Nullable(Of Double)
            Get
                Return Me.qtyDiffField
            End Get
            Set
                Me.qtyDiffField = value
                Me.RaisePropertyChanged("QtyDiff")
            End Set
        End Property
        
        ''' <summary>
        ''' imex_UpdateExport stamps this and UploadDateTime on every line of a confirmed document,
        ''' matching on ReconcileNo.
        ''' </summary>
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
    ''' Batch of waste documents carried by putWaste. Each entry holds one header and its own lines.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class WasteList
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private wasteField() As WasteData
        
        ''' <summary>
        ''' The wrapper element is named waste, as written. A Nothing array is left out and an empty
        ''' one is written as an empty wrapper, so readers must handle both.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=0)>  _
        Public Property waste() As WasteData()
            Get
                Return Me.wasteField
            End Get
            Set
                Me.wasteField = value
                Me.RaisePropertyChanged("waste")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' One waste document: the T_Waste header and its T_WasteDetail lines, written as elements 0
    ''' and 1.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class WasteData
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private headerField As T_Waste
        
        Private detailsField() As T_WasteDetail
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property header() As T_Waste
            Get
                Return Me.headerField
            End Get
            Set
                Me.headerField = value
                Me.RaisePropertyChanged("header")
            End Set
        End Property
        
        ''' <summary>
        ''' Nothing here checks that each line carries the header's number; the caller keeps them
        ''' consistent.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=1)>  _
        Public Property details() As T_WasteDetail()
            Get
                Return Me.detailsField
            End Get
            Set
                Me.detailsField = value
                Me.RaisePropertyChanged("details")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Waste header sent by imex_Export.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Partial Public Class T_Waste
        Inherits EntityObject
        
        Private wasteNoField As String
        
        Private branchIDField As String
        
        Private stsPostedField As System.Nullable(Of Short)
        
        Private exportedFileNoField As String
        
        Private uploadDateTimeField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' Key of T_Waste and the id the service confirms.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property WasteNo() As String
            Get
                Return Me.wasteNoField
            End Get
            Set
                Me.wasteNoField = value
                Me.RaisePropertyChanged("WasteNo")
            End Set
        End Property
        
        ''' <summary>
        ''' imex_SelectHeader picks the rows of one branch by this column.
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
        
        ''' <summary>
        ''' imex_SelectHeader sends only rows where this is 1. imex_FillData falls back to an
        ''' Integer conversion when the column does not come back as a Short.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=2)>  _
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
        ''' imex_SelectHeader sends only rows where this and UploadDateTime are both NULL, and
        ''' imex_UpdateExport stamps both once the service confirms the row. imex_SQLFields and
        ''' imex_FillData skip both, so they are never read into the object from the database.
        ''' </summary>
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
    ''' One line of a waste document.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Partial Public Class T_WasteDetail
        Inherits EntityObject
        
        Private iDField As Integer
        
        Private wasteNoField As String
        
        Private exportedFileNoField As String
        
        Private uploadDateTimeField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' Identity of the line. imex_SQLFields and imex_FillData skip ID, so it is neither
        ''' selected for export nor inserted on import, and goes out as 0.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property ID() As Integer
            Get
                Return Me.iDField
            End Get
            Set
                Me.iDField = value
                Me.RaisePropertyChanged("ID")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property WasteNo() As String
            Get
                Return Me.wasteNoField
            End Get
            Set
                Me.wasteNoField = value
                Me.RaisePropertyChanged("WasteNo")
            End Set
        End Property
        
        ''' <summary>
        ''' imex_UpdateExport stamps this and UploadDateTime on every line of a confirmed document,
        ''' matching on WasteNo.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property ExportedFileNo() As String
            Get
                Return Me.exportedFileNoField
            End Get
            Set
                Me.exportedFileNoField = value
                Me.RaisePropertyChanged("ExportedFileNo")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=3)>  _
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
    ''' Stock movements sent by putStockMovement.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class StockMovementList
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private stockMovementField() As R_StockMovement
        
        ''' <summary>
        ''' Filled by imex_Export, at most 1000 rows per call.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=0)>  _
        Public Property stockMovement() As R_StockMovement()
            Get
                Return Me.stockMovementField
            End Get
            Set
                Me.stockMovementField = value
                Me.RaisePropertyChanged("stockMovement")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' One stock movement of an item in a branch.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Partial Public Class R_StockMovement
        Inherits EntityObject
        
        Private stockMovementIDField As Integer
        
        Private branchIDField As String
        
        Private transactionNoField As String
        
        Private transactionDateTimeField As System.Nullable(Of Date)
        
        Private postedField As System.Nullable(Of Short)
        
        Private exportedFileNoField As String
        
        Private uploadDateTimeField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' Key of R_StockMovement and the id the service confirms.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property StockMovementID() As Integer
            Get
                Return Me.stockMovementIDField
            End Get
            Set
                Me.stockMovementIDField = value
                Me.RaisePropertyChanged("StockMovementID")
            End Set
        End Property
        
        ''' <summary>
        ''' imex_SelectHeader picks the rows of one branch by this column.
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
        
        ''' <summary>
        ''' Number of the document that moved the stock.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property TransactionNo() As String
            Get
                Return Me.transactionNoField
            End Get
            Set
                Me.transactionNoField = value
                Me.RaisePropertyChanged("TransactionNo")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=3)>  _
        Public Property TransactionDateTime() As System.Nullable(Of Date)
            Get
                Return Me.transactionDateTimeField
            End Get
            Set
                Me.transactionDateTimeField = value
                Me.RaisePropertyChanged("TransactionDateTime")
            End Set
        End Property
        
        ''' <summary>
        ''' imex_Export sends only rows where this is 1.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=4)>  _
        Public Property Posted() As System.Nullable(Of Short)
            Get
                Return Me.postedField
            End Get
            Set
                Me.postedField = value
                Me.RaisePropertyChanged("Posted")
            End Set
        End Property
        
        ''' <summary>
        ''' imex_SelectHeader sends only rows where this and UploadDateTime are both NULL, and
        ''' imex_UpdateExport stamps both once the service confirms the row. imex_SQLFields and
        ''' imex_FillData skip both, so they are never read into the object from the database.
        ''' </summary>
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
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=6)>  _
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
    ''' Daily stock on hand sent by putStockOnHand.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class StockOnHandList
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private stockOnHandField() As R_StockOnHand
        
        ''' <summary>
        ''' Filled by imex_ExportSOH, at most 1000 rows per call.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=0)>  _
        Public Property stockOnHand() As R_StockOnHand()
            Get
                Return Me.stockOnHandField
            End Get
            Set
                Me.stockOnHandField = value
                Me.RaisePropertyChanged("stockOnHand")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Stock on hand of a branch on one day. imex_ExportSOH sends every unsent row, posted or not.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Partial Public Class R_StockOnHand
        Inherits EntityObject
        
        Private stockOnHandIDField As Integer
        
        Private branchIDField As String
        
        Private stockDateField As System.Nullable(Of Date)
        
        Private exportedFileNoField As String
        
        Private uploadDateTimeField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' Key of R_StockOnHand and the id the service confirms.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property StockOnHandID() As Integer
            Get
                Return Me.stockOnHandIDField
            End Get
            Set
                Me.stockOnHandIDField = value
                Me.RaisePropertyChanged("StockOnHandID")
            End Set
        End Property
        
        ''' <summary>
        ''' imex_SelectHeader picks the rows of one branch by this column.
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
        
        ''' <summary>
        ''' imex_ExportSOH fills the days after the latest StockDate of the branch before sending.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=2)>  _
        Public Property StockDate() As System.Nullable(Of Date)
            Get
                Return Me.stockDateField
            End Get
            Set
                Me.stockDateField = value
                Me.RaisePropertyChanged("StockDate")
            End Set
        End Property
        
        ''' <summary>
        ''' imex_SelectHeader sends only rows where this and UploadDateTime are both NULL, and
        ''' imex_UpdateExport stamps both once the service confirms the row. imex_SQLFields and
        ''' imex_FillData skip both, so they are never read into the object from the database.
        ''' </summary>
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
    ''' Top-ups sent by putTopUpIsmart.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class TopUpIsmartList
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private topUpIsmartField() As T_TopUpIsmart
        
        ''' <summary>
        ''' Sent by putTopUpIsmart.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=0)>  _
        Public Property topUpIsmart() As T_TopUpIsmart()
            Get
                Return Me.topUpIsmartField
            End Get
            Set
                Me.topUpIsmartField = value
                Me.RaisePropertyChanged("topUpIsmart")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' One top-up made at a branch.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Partial Public Class T_TopUpIsmart
        Inherits EntityObject
        
        Private iDField As Integer
        
        Private branchIdField As String
        
        Private topUpDateField As System.Nullable(Of Date)
        
        Private voucherSNField As String
        
        Private exportedFileNoField As String
        
        Private uploadDateTimeField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' Identity of the row; imex_SQLFields and imex_FillData skip it.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property ID() As Integer
            Get
                Return Me.iDField
            End Get
            Set
                Me.iDField = value
                Me.RaisePropertyChanged("ID")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property BranchId() As String
            Get
                Return Me.branchIdField
            End Get
            Set
                Me.branchIdField = value
                Me.RaisePropertyChanged("BranchId")
            End Set
        End Property
        
        ''' <summary>
        ''' The top-up export in frmImEx uses the latest TopUpDate as the last change.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=2)>  _
        Public Property TopUpDate() As System.Nullable(Of Date)
            Get
                Return Me.topUpDateField
            End Get
            Set
                Me.topUpDateField = value
                Me.RaisePropertyChanged("TopUpDate")
            End Set
        End Property
        
        ''' <summary>
        ''' The top-up export in frmImEx sends only rows that have a voucher serial.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property VoucherSN() As String
            Get
                Return Me.voucherSNField
            End Get
            Set
                Me.voucherSNField = value
                Me.RaisePropertyChanged("VoucherSN")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property ExportedFileNo() As String
            Get
                Return Me.exportedFileNoField
            End Get
            Set
                Me.exportedFileNoField = value
                Me.RaisePropertyChanged("ExportedFileNo")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=5)>  _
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
    
End Namespace
