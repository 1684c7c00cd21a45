' Defines five XML-serializable data classes in the EmagazineService namespace: categories, module
' lists of books, book records, login details and reviews. XmlSerializer reads and writes their
' public properties as child elements in the namespace given by each class's XmlType attribute, in
' the sequence fixed by each Order value. Each class keeps its state in a private backing field
' per property. Every setter first stores the value and then calls the class's own
' RaisePropertyChanged, so bound listeners see the new value when the event fires. No class
' validates, converts or cross-checks its values.
Option Strict On
Option Explicit On


Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.ServiceModel
Imports System.Xml.Serialization

Namespace EmagazineService
    
    ''' <summary>
    ''' Holds a pair of text values, category and codes, with no parsing of either, so any format
    ''' inside codes is left to the caller.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3221.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class Category
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private categoryField As String
        
        Private codesField As String
        
        ''' <summary>
        ''' Order must appear on every serialized member once any member uses it, or XmlSerializer
        ''' throws when it builds the serializer; a new property here needs the next free Order
        ''' value.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property category() As String
            Get
                Return Me.categoryField
            End Get
            Set
                ' The value is stored before the event is raised so that a handler reading
                ' category sees the new text; no equality check is made, so assigning the same
                ' value still raises the event.
                Me.categoryField = value
                Me.RaisePropertyChanged("category")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property codes() As String
            Get
                Return Me.codesField
            End Get
            Set
                Me.codesField = value
                Me.RaisePropertyChanged("codes")
            End Set
        End Property
        
        ''' <summary>
        ''' Handlers attached here are called for each property assignment, including those
        ''' XmlSerializer makes while deserializing, so listeners hooked up before deserialization
        ''' see one event per element read.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' RaiseEvent does nothing when no handler is attached, so setters work on a fresh
        ''' instance. The name passed must match the property name exactly, or data binding will not
        ''' refresh the right member.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Groups two Book arrays with two integer counts; nothing here ties optionalCount or
    ''' totalnumberofallowedbooks to the array lengths, so consumers must not assume they agree.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3221.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class Modules
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Arrays are held by reference: changing an element of the array returned by the getter
        ''' alters this object's state without raising PropertyChanged, because only replacing the
        ''' whole array goes through the setter.
        ''' </summary>
        Private standardModulesField() As Book
        
        Private optionalModulesField() As Book
        
        Private optionalCountField As Integer
        
        Private totalnumberofallowedbooksField As Integer
        
        ''' <summary>
        ''' XmlArray writes a wrapper element named standardModules with one child element per Book,
        ''' so the wire shape differs from the plain XmlElement properties below it.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=0)>  _
        Public Property standardModules() As Book()
            Get
                Return Me.standardModulesField
            End Get
            Set
                Me.standardModulesField = value
                Me.RaisePropertyChanged("standardModules")
            End Set
        End Property
        
        ''' <summary>
        ''' Serialized like standardModules but under its own wrapper element; its position after
        ''' standardModules is fixed by Order 1.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=1)>  _
        Public Property optionalModules() As Book()
            Get
                Return Me.optionalModulesField
            End Get
            Set
                Me.optionalModulesField = value
                Me.RaisePropertyChanged("optionalModules")
            End Set
        End Property
        
        ''' <summary>
        ''' An Integer that keeps 0 when its element is absent from the XML, so a missing count and
        ''' an explicit zero can't be told apart after deserialization.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property optionalCount() As Integer
            Get
                Return Me.optionalCountField
            End Get
            Set
                Me.optionalCountField = value
                Me.RaisePropertyChanged("optionalCount")
            End Set
        End Property
        
        ''' <summary>
        ''' Also defaults to 0 when absent; the setter accepts negative values because no range
        ''' check is made.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property totalnumberofallowedbooks() As Integer
            Get
                Return Me.totalnumberofallowedbooksField
            End Get
            Set
                Me.totalnumberofallowedbooksField = value
                Me.RaisePropertyChanged("totalnumberofallowedbooks")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Carries one catalogue item with twenty-one elements, Order 0 to 20. Dates, ISBNs, paths and
    ''' description text are all plain strings with no parsing or format checks; id, pages, lang,
    ''' idautosub, partcount and available are Integer and flag is Long.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3221.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class Book
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private idField As Integer
        
        Private pagesField As Integer
        
        Private titleField As String
        
        Private urlField As String
        
        Private vendorField As String
        
        Private authorField As String
        
        Private isbnField As String
        
        Private itemformatField As String
        
        Private passwordField As String
        
        Private imagePathField As String
        
        Private msgField As String
        
        Private isbn13Field As String
        
        Private rdateField As String
        
        Private langField As Integer
        
        Private idautosubField As Integer
        
        Private categoryField As String
        
        Private partcountField As Integer
        
        Private flagField As Long
        
        Private availableField As Integer
        
        Private descpField As String
        
        Private expiryField As String
        
        ''' <summary>
        ''' With no ElementName given, each XmlElement uses the property name as its element name,
        ''' so renaming a property changes the XML contract.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property id() As Integer
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
                Me.RaisePropertyChanged("id")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property pages() As Integer
            Get
                Return Me.pagesField
            End Get
            Set
                Me.pagesField = value
                Me.RaisePropertyChanged("pages")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property title() As String
            Get
                Return Me.titleField
            End Get
            Set
                Me.titleField = value
                Me.RaisePropertyChanged("title")
            End Set
        End Property
        
        ''' <summary>
        ''' The element name follows the property's capital U, so XML must spell it Url. The string
        ''' passed to RaisePropertyChanged matches that casing.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property Url() As String
            Get
                Return Me.urlField
            End Get
            Set
                Me.urlField = value
                Me.RaisePropertyChanged("Url")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property vendor() As String
            Get
                Return Me.vendorField
            End Get
            Set
                Me.vendorField = value
                Me.RaisePropertyChanged("vendor")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
        Public Property author() As String
            Get
                Return Me.authorField
            End Get
            Set
                Me.authorField = value
                Me.RaisePropertyChanged("author")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
        Public Property isbn() As String
            Get
                Return Me.isbnField
            End Get
            Set
                Me.isbnField = value
                Me.RaisePropertyChanged("isbn")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=7)>  _
        Public Property itemformat() As String
            Get
                Return Me.itemformatField
            End Get
            Set
                Me.itemformatField = value
                Me.RaisePropertyChanged("itemformat")
            End Set
        End Property
        
        ''' <summary>
        ''' Stored and serialized as plain text like every other string member, with no
        ''' transformation in this class.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=8)>  _
        Public Property password() As String
            Get
                Return Me.passwordField
            End Get
            Set
                Me.passwordField = value
                Me.RaisePropertyChanged("password")
            End Set
        End Property
        
        ''' <summary>
        ''' Like Url, the capital letter in ImagePath is part of both the element name and the
        ''' change-notification name, while the backing field uses a lowercase first letter.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=9)>  _
        Public Property ImagePath() As String
            Get
                Return Me.imagePathField
            End Get
            Set
                Me.imagePathField = value
                Me.RaisePropertyChanged("ImagePath")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=10)>  _
        Public Property msg() As String
            Get
                Return Me.msgField
            End Get
            Set
                Me.msgField = value
                Me.RaisePropertyChanged("msg")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=11)>  _
        Public Property isbn13() As String
            Get
                Return Me.isbn13Field
            End Get
            Set
                Me.isbn13Field = value
                Me.RaisePropertyChanged("isbn13")
            End Set
        End Property
        
        ''' <summary>
        ''' Kept as a string, so no date format is enforced here; any comparison or sorting by this
        ''' value needs parsing elsewhere.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=12)>  _
        Public Property rdate() As String
            Get
                Return Me.rdateField
            End Get
            Set
                Me.rdateField = value
                Me.RaisePropertyChanged("rdate")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=13)>  _
        Public Property lang() As Integer
            Get
                Return Me.langField
            End Get
            Set
                Me.langField = value
                Me.RaisePropertyChanged("lang")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=14)>  _
        Public Property idautosub() As Integer
            Get
                Return Me.idautosubField
            End Get
            Set
                Me.idautosubField = value
                Me.RaisePropertyChanged("idautosub")
            End Set
        End Property
        
        ''' <summary>
        ''' Book.category is a separate string from the Category class; nothing links a book's
        ''' category text to a Category instance.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=15)>  _
        Public Property category() As String
            Get
                Return Me.categoryField
            End Get
            Set
                Me.categoryField = value
                Me.RaisePropertyChanged("category")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=16)>  _
        Public Property partcount() As Integer
            Get
                Return Me.partcountField
            End Get
            Set
                Me.partcountField = value
                Me.RaisePropertyChanged("partcount")
            End Set
        End Property
        
        ''' <summary>
        ''' Long gives a 64-bit range, unlike the Integer members, so code copying it into an
        ''' Integer can overflow for values above 2147483647.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=17)>  _
        Public Property flag() As Long
            Get
                Return Me.flagField
            End Get
            Set
                Me.flagField = value
                Me.RaisePropertyChanged("flag")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=18)>  _
        Public Property available() As Integer
            Get
                Return Me.availableField
            End Get
            Set
                Me.availableField = value
                Me.RaisePropertyChanged("available")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=19)>  _
        Public Property descp() As String
            Get
                Return Me.descpField
            End Get
            Set
                Me.descpField = value
                Me.RaisePropertyChanged("descp")
            End Set
        End Property
        
        ''' <summary>
        ''' Like rdate, expiry is free text; an empty or malformed value is accepted without error.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=20)>  _
        Public Property expiry() As String
            Get
                Return Me.expiryField
            End Get
            Set
                Me.expiryField = value
                Me.RaisePropertyChanged("expiry")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Same pattern as in the other classes; each class declares its own copy, so a change to
        ''' notification behaviour must be made in all five.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Holds four values with no methods beyond notification; the three Integer members default to
    ''' 0 and expirydate to Nothing when their elements are missing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3221.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class loginInfo
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private useridField As Integer
        
        Private logincountField As Integer
        
        Private newuserField As Integer
        
        Private expirydateField As String
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property userid() As Integer
            Get
                Return Me.useridField
            End Get
            Set
                Me.useridField = value
                Me.RaisePropertyChanged("userid")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property logincount() As Integer
            Get
                Return Me.logincountField
            End Get
            Set
                Me.logincountField = value
                Me.RaisePropertyChanged("logincount")
            End Set
        End Property
        
        ''' <summary>
        ''' Stored as an Integer, not a Boolean, so any value, not just 0 or 1, is accepted and
        ''' serialized unchanged.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property newuser() As Integer
            Get
                Return Me.newuserField
            End Get
            Set
                Me.newuserField = value
                Me.RaisePropertyChanged("newuser")
            End Set
        End Property
        
        ''' <summary>
        ''' A string rather than a date type, so the caller decides how to parse and compare it.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property expirydate() As String
            Get
                Return Me.expirydateField
            End Get
            Set
                Me.expirydateField = value
                Me.RaisePropertyChanged("expirydate")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Describes one review with two numeric members; the class name is lowercase and, with no
    ''' TypeName in XmlType, that spelling is used as the XML type name.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3221.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class reviews
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private titleField As String
        
        Private descpField As String
        
        Private displaynameField As String
        
        Private ratingField As Integer
        
        Private customeremailField As String
        
        Private totalcountField As Integer
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property title() As String
            Get
                Return Me.titleField
            End Get
            Set
                Me.titleField = value
                Me.RaisePropertyChanged("title")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property descp() As String
            Get
                Return Me.descpField
            End Get
            Set
                Me.descpField = value
                Me.RaisePropertyChanged("descp")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property displayname() As String
            Get
                Return Me.displaynameField
            End Get
            Set
                Me.displaynameField = value
                Me.RaisePropertyChanged("displayname")
            End Set
        End Property
        
        ''' <summary>
        ''' No bounds are applied, so any Integer, negative or zero included, is stored and
        ''' serialized as given.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property rating() As Integer
            Get
                Return Me.ratingField
            End Get
            Set
                Me.ratingField = value
                Me.RaisePropertyChanged("rating")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property customeremail() As String
            Get
                Return Me.customeremailField
            End Get
            Set
                Me.customeremailField = value
                Me.RaisePropertyChanged("customeremail")
            End Set
        End Property
        
        ''' <summary>
        ''' Each reviews instance carries its own totalcount; nothing here keeps it in step with the
        ''' number of reviews instances a caller holds.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
        Public Property totalcount() As Integer
            Get
                Return Me.totalcountField
            End Get
            Set
                Me.totalcountField = value
                Me.RaisePropertyChanged("totalcount")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' As in the other classes, the event is raised synchronously on the thread that ran the
        ''' setter, so a handler that throws makes the assignment's caller see the exception after
        ''' the field has already changed.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
End Namespace
