' Declares the contract the client proxy uses to call the remote service: one interface whose
' methods each stand for a single remote operation, covering student accounts and logins, booking
' and deleting books, notifications, coupons, reviews, reading progress and catalogue queries.
' None of it runs on its own. ServiceSoapClient implements the interface by forwarding each call
' over a WCF channel, and the attributes here tell WCF how to build each request and read each
' reply. Method names, SOAP actions, parameter names and parameter order together fix the message
' format, so they must match the remote service exactly, not local taste.
Option Strict On
Option Explicit On


Namespace EmagazineService
    
    ''' <summary>
    ''' ConfigurationName is the contract name that an endpoint element in the application
    ''' configuration must give for ServiceSoapClient's configuration-based constructors to find it.
    ''' Renaming the interface leaves that lookup alone, but changing this string breaks it until
    ''' the configuration is changed to match.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute(ConfigurationName:="EmagazineService.ServiceSoap")>  _
    Public Interface ServiceSoap
        
        ''' <summary>
        ''' Each Action string travels as the SOAP action, and the service uses it to pick the
        ''' operation, so it must match the service character for character. ReplyAction "*" makes
        ''' the client accept a reply whatever its action. XmlSerializerFormat serializes arguments
        ''' and results with XmlSerializer, and SupportFaults makes SOAP faults readable too, so a
        ''' server fault comes back to the caller as a FaultException. The meaning of the Integer
        ''' result is not defined by this contract.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/Savestudentinfo", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function Savestudentinfo(ByVal id As Integer, ByVal name As String, ByVal school As String, ByVal grade As String, ByVal division As String, ByVal password As String) As Integer
        
        ''' <summary>
        ''' Under XmlSerializer the parameter names become the element names of the request body and
        ''' their order becomes element order. Renaming or reordering any of these ten parameters
        ''' therefore changes the message the service receives, even though every caller would still
        ''' compile.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/createStudent", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function createStudent(ByVal username As String, ByVal name As String, ByVal school As String, ByVal grade As String, ByVal division As String, ByVal password As String, ByVal app_type As String, ByVal version As String, ByVal device_type As String, ByVal device_id As String) As Integer
        
        ''' <summary>
        ''' A Sub operation here is still request-reply, not one-way. The call blocks until the
        ''' service answers, and a failure still raises an exception; only the return value is
        ''' missing.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/deleteabook", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Sub deleteabook(ByVal userid As Integer, ByVal bookidautosub As Integer)
        
        ''' <summary>
        ''' Same parameters as deleteabook but a separate action. The contract alone does not say
        ''' how the service treats the two differently.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/deleteabook2", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Sub deleteabook2(ByVal userid As Integer, ByVal bookidautosub As Integer)
        
        ''' <summary>
        ''' Takes only the user id and the book id. bookabookHCT and bookabookbyapp below add
        ''' app_type, each under its own action.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/bookabook", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function bookabook(ByVal userid As Integer, ByVal bookidautosub As Integer) As Integer
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/bookabookHCT", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function bookabookHCT(ByVal userid As Integer, ByVal bookidautosub As Integer, ByVal app_type As String) As Integer
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/bookabookbyapp", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function bookabookbyapp(ByVal userid As Integer, ByVal bookidautosub As Integer, ByVal app_type As String) As Integer
        
        ''' <summary>
        ''' booknotbooked, bookabookHCT and bookabookbyapp share one signature (userid,
        ''' bookidautosub, app_type). Only the action tells them apart, so calling the wrong one
        ''' compiles silently.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/booknotbooked", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function booknotbooked(ByVal userid As Integer, ByVal bookidautosub As Integer, ByVal app_type As String) As Integer
        
        ''' <summary>
        ''' The order differs from the other booking calls: app_type comes first and userid last,
        ''' with an Integer type in between. Three of the four are Integers, so swapped userid and
        ''' bookidautosub values compile and are sent unnoticed.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/addbookedamount", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function addbookedamount(ByVal app_type As String, ByVal bookidautosub As Integer, ByVal type As Integer, ByVal userid As Integer) As Integer
        
        ''' <summary>
        ''' getusernotification, Getavailabilitynotf and GetAllBooksAndAuthor all return arrays of
        ''' the same Bookauthor type, so code that reads one result can read the others.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/getusernotification", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function getusernotification(ByVal userid As Integer, ByVal app_type As String) As Bookauthor()
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/updateNotification", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Sub updateNotification(ByVal userid As Integer, ByVal bookidautosub As Integer)
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/addNotification", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Sub addNotification(ByVal userid As Integer, ByVal bookidautosub As Integer)
        
        ''' <summary>
        ''' Here type is a String, while addbookedamount's type is an Integer. The two are separate
        ''' parameters with no shared set of values in this contract.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/deleteNotification", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Sub deleteNotification(ByVal userid As Integer, ByVal bookidautosub As Integer, ByVal type As String)
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/Getavailabilitynotf", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function Getavailabilitynotf(ByVal userid As Integer) As Bookauthor()
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/updateNotification2", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Sub updateNotification2(ByVal userid As Integer, ByVal bookidautosub As Integer)
        
        ''' <summary>
        ''' copounnumber is sent as a String, while setcouponnumber sends its couponnumber as an
        ''' Integer. The spelling copounnumber is the element name on the wire and has to stay as it
        ''' is.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/addcoupon", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function addcoupon(ByVal userid As Integer, ByVal copounnumber As String, ByVal app_type As String, ByVal coupononourside As Integer) As Integer
        
        ''' <summary>
        ''' Identifies the reviewer by email, not userid. rating is a plain Integer, and the
        ''' contract sets no allowed range for it.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/addreview", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function addreview(ByVal email As String, ByVal bookidautosub As Integer, ByVal reviewtitle As String, ByVal reviewdescp As String, ByVal rating As Integer, ByVal app_type As String, ByVal displayname As String) As Integer
        
        ''' <summary>
        ''' Paging happens on the service. pagenumber and pagesize pass through unchanged with no
        ''' client-side check, so zero or negative values reach the service as given.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/getreviews", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function getreviews(ByVal bookidautosub As Integer, ByVal pagenumber As Integer, ByVal pagesize As Integer, ByVal app_type As String) As reviews()
        
        ''' <summary>
        ''' Both sync calls take only userid. syncbookedbooksbyid returns a bare Integer array,
        ''' while syncbookedbooks returns full Book records.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/syncbookedbooksbyid", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function syncbookedbooksbyid(ByVal userid As Integer) As Integer()
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/syncbookedbooks", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function syncbookedbooks(ByVal userid As Integer) As Book()
        
        ''' <summary>
        ''' Two Strings in the order ipaddress, then countrycode; swapping them compiles.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/checkusercountry", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function checkusercountry(ByVal ipaddress As String, ByVal countrycode As String) As Integer
        
        ''' <summary>
        ''' login, loginHCTWeb, loginICDL and loginICDLnew share the order username, password,
        ''' version, device_id, device_type, app_type. loginstudent further down takes the same
        ''' kinds of values in a different order.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/login", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function login(ByVal username As String, ByVal password As String, ByVal version As String, ByVal device_id As String, ByVal device_type As String, ByVal app_type As String) As Integer
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/loginHCTWeb", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function loginHCTWeb(ByVal username As String, ByVal password As String, ByVal version As String, ByVal device_id As String, ByVal device_type As String, ByVal app_type As String) As Integer
        
        ''' <summary>
        ''' count and gid come first as Integers. The app is named appname here instead of app_type,
        ''' and that name is what appears on the wire.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/createusercoupons", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function createusercoupons(ByVal count As Integer, ByVal gid As Integer, ByVal appname As String, ByVal startwith As String) As Integer
        
        ''' <summary>
        ''' loginICDL and loginICDLnew return a loginInfo object instead of the Integer result of
        ''' login and loginHCTWeb, with identical parameters.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/loginICDL", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function loginICDL(ByVal username As String, ByVal password As String, ByVal version As String, ByVal device_id As String, ByVal device_type As String, ByVal app_type As String) As loginInfo
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/loginICDLnew", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function loginICDLnew(ByVal username As String, ByVal password As String, ByVal version As String, ByVal device_id As String, ByVal device_type As String, ByVal app_type As String) As loginInfo
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/bookdownloaded", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function bookdownloaded(ByVal userid As Integer, ByVal bookidautosub As Integer, ByVal app_type As String) As Integer
        
        ''' <summary>
        ''' percent_read and time_read are Doubles sent as given. The contract defines neither their
        ''' units nor their ranges.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/updatebookdownloadedinfo", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function updatebookdownloadedinfo(ByVal userid As Integer, ByVal bookidautosub As Integer, ByVal percent_read As Double, ByVal time_read As Double) As Integer
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/checkICDLversion", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function checkICDLversion(ByVal username As String) As Integer
        
        ''' <summary>
        ''' connectiontype comes before userid here. check_connectiontype below identifies the user
        ''' by username, not userid.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/update_connectiontype", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function update_connectiontype(ByVal connectiontype As Integer, ByVal userid As Integer) As Integer
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/check_connectiontype", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function check_connectiontype(ByVal username As String) As Integer
        
        ''' <summary>
        ''' Returns a String, not an Integer. The user is identified as id, followed by version,
        ''' device_id, device_type and app_type in the same relative order as login.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/sync", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function sync(ByVal id As Integer, ByVal version As String, ByVal device_id As String, ByVal device_type As String, ByVal app_type As String) As String
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/setcouponnumber", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function setcouponnumber(ByVal userid As Integer, ByVal couponnumber As Integer) As Integer
        
        ''' <summary>
        ''' signout returns a String, while signoutbytype adds app_type and returns an Integer, so
        ''' callers cannot handle the two results the same way.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/signout", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function signout(ByVal userid As Integer, ByVal device_id As String) As String
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/signoutbytype", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function signoutbytype(ByVal userid As Integer, ByVal device_id As String, ByVal app_type As String) As Integer
        
        ''' <summary>
        ''' The old and new passwords go out together in one request, and the String reply is
        ''' whatever the service returns.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/ChangePassword", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function ChangePassword(ByVal userid As Integer, ByVal Oldpass As String, ByVal Newpass As String) As String
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/SendPasswordbyMail", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function SendPasswordbyMail(ByVal email As String, ByVal password As String) As String
        
        ''' <summary>
        ''' Adds the app as apptype, spelled without the underscore that app_type uses elsewhere.
        ''' That spelling is the element name the service expects.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/SendPasswordbyMailbyApp", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function SendPasswordbyMailbyApp(ByVal email As String, ByVal password As String, ByVal apptype As String) As String
        
        ''' <summary>
        ''' Three Strings in the order email, old device id, new device id. Swapping the two device
        ''' ids compiles.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/updateDeviceid", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function updateDeviceid(ByVal email As String, ByVal OlddeviceId As String, ByVal NewdeviceId As String) As String
        
        ''' <summary>
        ''' The chosen books travel as a single String. Its format is not defined by this contract.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/savechosenbooks", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Sub savechosenbooks(ByVal userid As Integer, ByVal books As String)
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/savechosenlanguage", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function savechosenlanguage(ByVal userid As Integer, ByVal language As Integer, ByVal app_type As String) As Integer
        
        ''' <summary>
        ''' Takes no arguments, so the result cannot depend on the calling user through this call.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/getAllICDLbooks", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function getAllICDLbooks() As Book()
        
        ''' <summary>
        ''' Returns a single Modules object, not an array. getICDLbookslistperuser_old has the same
        ''' signature under its own action.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/getICDLbookslistperuser", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function getICDLbookslistperuser(ByVal userid As Integer, ByVal apptype As String) As Modules
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/getICDLbookslistperuser_old", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function getICDLbookslistperuser_old(ByVal userid As Integer, ByVal apptype As String) As Modules
        
        ''' <summary>
        ''' The result depends only on app_type; no user is passed.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/numberofallowedbooks", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function numberofallowedbooks(ByVal app_type As String) As Integer
        
        ''' <summary>
        ''' getbooks, getbookspdf and getbooksepub share the signature userid to Book(), and only
        ''' the action decides which list comes back.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/getbooks", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function getbooks(ByVal userid As Integer) As Book()
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/getbookspdf", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function getbookspdf(ByVal userid As Integer) As Book()
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/getbooksepub", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function getbooksepub(ByVal userid As Integer) As Book()
        
        ''' <summary>
        ''' getbooksbycat, getbooksbycat_10 and getbooksbycat2 share one signature. codes is a
        ''' single String whose format the contract does not define, and page is passed as given.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/getbooksbycat", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function getbooksbycat(ByVal userid As Integer, ByVal codes As String, ByVal page As Integer) As Book()
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/getbooksbycat_10", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function getbooksbycat_10(ByVal userid As Integer, ByVal codes As String, ByVal page As Integer) As Book()
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/getbooksbycat2", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function getbooksbycat2(ByVal userid As Integer, ByVal codes As String, ByVal page As Integer) As Book()
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/getbooksbypage", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function getbooksbypage(ByVal userid As Integer, ByVal page As Integer) As Book()
        
        ''' <summary>
        ''' Same as getbooksbycat without page. getbooksidsbycat below has the same signature and
        ''' also returns Book(), not bare ids.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/getbooksbycatallpages", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function getbooksbycatallpages(ByVal userid As Integer, ByVal codes As String) As Book()
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/getbooksidsbycat", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function getbooksidsbycat(ByVal userid As Integer, ByVal codes As String) As Book()
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/GetAllBooksAndAuthor", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function GetAllBooksAndAuthor(ByVal userid As Integer) As Bookauthor()
        
        ''' <summary>
        ''' Takes no arguments and returns the category array.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/getcategories", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function getcategories() As Category()
        
        ''' <summary>
        ''' GetBookInfoByTitle returns a single Book for a title. GetBookid takes the same arguments
        ''' and returns only an Integer.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/GetBookInfoByTitle", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function GetBookInfoByTitle(ByVal userid As Integer, ByVal title As String) As Book
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/GetBookid", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function GetBookid(ByVal userid As Integer, ByVal title As String) As Integer
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/GetBookInfoByAuthor", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function GetBookInfoByAuthor(ByVal userid As Integer, ByVal author As String) As Book()
        
        ''' <summary>
        ''' Takes only idautosub, with no userid, unlike GetBookInfoById below, which takes both.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/GetBookInfo_tobook", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function GetBookInfo_tobook(ByVal idautosub As Integer) As Book
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/GetBookInfoById", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function GetBookInfoById(ByVal userid As Integer, ByVal id As Integer) As Book
        
        ''' <summary>
        ''' Five Strings, with password second. In createStudent the password comes sixth, so
        ''' argument lists cannot be copied between the two.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/createstudentwithvalidation", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function createstudentwithvalidation(ByVal username As String, ByVal password As String, ByVal firstname As String, ByVal lastname As String, ByVal app_type As String) As Integer
        
        ''' <summary>
        ''' The order here is device_id, device_type, version, while the login family uses version,
        ''' device_id, device_type. All are Strings, so following the wrong pattern compiles.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/loginstudent", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function loginstudent(ByVal username As String, ByVal password As String, ByVal device_id As String, ByVal device_type As String, ByVal version As String, ByVal app_type As String) As Integer
        
        ''' <summary>
        ''' Takes a username and app_type and returns an Integer whose meaning the contract leaves
        ''' open.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/sendactivationemail", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function sendactivationemail(ByVal username As String, ByVal app_type As String) As Integer
        
        ''' <summary>
        ''' Returns Book() for a user and app_type under its own action, separate from the other
        ''' book lists.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/GetbooksExercisesICDL", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function GetbooksExercisesICDL(ByVal userid As Integer, ByVal app_type As String) As Book()
        
        ''' <summary>
        ''' Same signature as getbooksbypage; only the action separates the two.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/getoldbooksbypage", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function getoldbooksbypage(ByVal userid As Integer, ByVal page As Integer) As Book()
    End Interface
End Namespace
