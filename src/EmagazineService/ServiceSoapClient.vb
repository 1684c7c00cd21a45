' Gives callers a concrete client for the remote service: ServiceSoapClient derives from WCF's
' ClientBase, chooses its endpoint through one of five constructors, and implements each operation
' by passing its arguments unchanged to the channel ClientBase builds. No method checks, changes
' or caches anything. The request a caller builds is the request the service gets, and the reply
' or fault the service sends is what the caller sees. An instance is created, used for calls and
' then closed; once a communication failure faults its channel, further calls on it fail and a new
' instance is needed.
Option Strict On
Option Explicit On


Namespace EmagazineService
    
    ''' <summary>
    ''' DebuggerStepThrough makes the debugger step over these forwarding bodies. The Inherits and
    ''' Implements clauses name the interface as elraRix.EmagazineService.ServiceSoap, that is, the
    ''' root namespace followed by the Namespace block, which is the same interface declared in
    ''' ServiceSoap.vb.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class ServiceSoapClient
        Inherits System.ServiceModel.ClientBase(Of elraRix.EmagazineService.ServiceSoap)
        Implements elraRix.EmagazineService.ServiceSoap
        
        ''' <summary>
        ''' Reads the endpoint from the application configuration, matching on the contract's
        ''' ConfigurationName. With no matching endpoint, or more than one, ClientBase throws
        ''' InvalidOperationException during construction.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Picks the endpoint element with this name, which is how to choose between several
        ''' endpoints configured for the same contract.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String)
            MyBase.New(endpointConfigurationName)
        End Sub
        
        ''' <summary>
        ''' Takes the binding and behaviours from the named configuration element, but sends to this
        ''' address instead of the configured one.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Same as the String overload, but accepts an EndpointAddress, which can also carry
        ''' identity and address headers.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Uses no configuration at all; the binding and the address given here fully define the
        ''' endpoint.
        ''' </summary>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub
        
        Public Function Savestudentinfo(ByVal id As Integer, ByVal name As String, ByVal school As String, ByVal grade As String, ByVal division As String, ByVal password As String) As Integer Implements elraRix.EmagazineService.ServiceSoap.Savestudentinfo
            ' MyBase.Channel is the typed proxy that ClientBase creates. The first call through it
            ' opens the channel if the caller has not, and each call blocks until a reply, a fault
            ' or the binding's send timeout.
            Return MyBase.Channel.Savestudentinfo(id, name, school, grade, division, password)
        End Function
        
        ''' <summary>
        ''' All of these parameters are Strings, so two swapped arguments still compile
        ''' and are sent in the wrong fields. The order here ends with version, device_type,
        ''' device_id, which differs from login.
        ''' </summary>
        Public Function createStudent(ByVal username As String, ByVal name As String, ByVal school As String, ByVal grade As String, ByVal division As String, ByVal password As String, ByVal app_type As String, ByVal version As String, ByVal device_type As String, ByVal device_id As String) As Integer Implements elraRix.EmagazineService.ServiceSoap.createStudent
            ' Passes all ten arguments in the declared order. The proxy then writes them under
            ' their parameter names, so positions only have to match this method's own signature.
            Return MyBase.Channel.createStudent(username, name, school, grade, division, password, app_type, version, device_type, device_id)
        End Function
        
        Public Sub deleteabook(ByVal userid As Integer, ByVal bookidautosub As Integer) Implements elraRix.EmagazineService.ServiceSoap.deleteabook
            ' Although nothing is returned, a fault or a communication error still arrives here as
            ' an exception.
            MyBase.Channel.deleteabook(userid, bookidautosub)
        End Sub
        
        Public Sub deleteabook2(ByVal userid As Integer, ByVal bookidautosub As Integer) Implements elraRix.EmagazineService.ServiceSoap.deleteabook2
            MyBase.Channel.deleteabook2(userid, bookidautosub)
        End Sub
        
        Public Function bookabook(ByVal userid As Integer, ByVal bookidautosub As Integer) As Integer Implements elraRix.EmagazineService.ServiceSoap.bookabook
            ' The Integer from the service is returned as is. No result code is interpreted on the
            ' client side.
            Return MyBase.Channel.bookabook(userid, bookidautosub)
        End Function
        
        Public Function bookabookHCT(ByVal userid As Integer, ByVal bookidautosub As Integer, ByVal app_type As String) As Integer Implements elraRix.EmagazineService.ServiceSoap.bookabookHCT
            Return MyBase.Channel.bookabookHCT(userid, bookidautosub, app_type)
        End Function
        
        Public Function bookabookbyapp(ByVal userid As Integer, ByVal bookidautosub As Integer, ByVal app_type As String) As Integer Implements elraRix.EmagazineService.ServiceSoap.bookabookbyapp
            Return MyBase.Channel.bookabookbyapp(userid, bookidautosub, app_type)
        End Function
        
        Public Function booknotbooked(ByVal userid As Integer, ByVal bookidautosub As Integer, ByVal app_type As String) As Integer Implements elraRix.EmagazineService.ServiceSoap.booknotbooked
            Return MyBase.Channel.booknotbooked(userid, bookidautosub, app_type)
        End Function
        
        Public Function addbookedamount(ByVal app_type As String, ByVal bookidautosub As Integer, ByVal type As Integer, ByVal userid As Integer) As Integer Implements elraRix.EmagazineService.ServiceSoap.addbookedamount
            ' Keeps the contract's order, app_type first and userid last, when forwarding.
            Return MyBase.Channel.addbookedamount(app_type, bookidautosub, type, userid)
        End Function
        
        Public Function getusernotification(ByVal userid As Integer, ByVal app_type As String) As elraRix.EmagazineService.Bookauthor() Implements elraRix.EmagazineService.ServiceSoap.getusernotification
            ' Returns the array exactly as the proxy deserialized it, with no copying or wrapping.
            Return MyBase.Channel.getusernotification(userid, app_type)
        End Function
        
        Public Sub updateNotification(ByVal userid As Integer, ByVal bookidautosub As Integer) Implements elraRix.EmagazineService.ServiceSoap.updateNotification
            MyBase.Channel.updateNotification(userid, bookidautosub)
        End Sub
        
        Public Sub addNotification(ByVal userid As Integer, ByVal bookidautosub As Integer) Implements elraRix.EmagazineService.ServiceSoap.addNotification
            MyBase.Channel.addNotification(userid, bookidautosub)
        End Sub
        
        Public Sub deleteNotification(ByVal userid As Integer, ByVal bookidautosub As Integer, ByVal type As String) Implements elraRix.EmagazineService.ServiceSoap.deleteNotification
            ' type is forwarded as a String, unchanged.
            MyBase.Channel.deleteNotification(userid, bookidautosub, type)
        End Sub
        
        Public Function Getavailabilitynotf(ByVal userid As Integer) As elraRix.EmagazineService.Bookauthor() Implements elraRix.EmagazineService.ServiceSoap.Getavailabilitynotf
            Return MyBase.Channel.Getavailabilitynotf(userid)
        End Function
        
        Public Sub updateNotification2(ByVal userid As Integer, ByVal bookidautosub As Integer) Implements elraRix.EmagazineService.ServiceSoap.updateNotification2
            MyBase.Channel.updateNotification2(userid, bookidautosub)
        End Sub
        
        Public Function addcoupon(ByVal userid As Integer, ByVal copounnumber As String, ByVal app_type As String, ByVal coupononourside As Integer) As Integer Implements elraRix.EmagazineService.ServiceSoap.addcoupon
            ' Forwards copounnumber as a String and coupononourside as an Integer, in the
            ' contract's order.
            Return MyBase.Channel.addcoupon(userid, copounnumber, app_type, coupononourside)
        End Function
        
        Public Function addreview(ByVal email As String, ByVal bookidautosub As Integer, ByVal reviewtitle As String, ByVal reviewdescp As String, ByVal rating As Integer, ByVal app_type As String, ByVal displayname As String) As Integer Implements elraRix.EmagazineService.ServiceSoap.addreview
            Return MyBase.Channel.addreview(email, bookidautosub, reviewtitle, reviewdescp, rating, app_type, displayname)
        End Function
        
        Public Function getreviews(ByVal bookidautosub As Integer, ByVal pagenumber As Integer, ByVal pagesize As Integer, ByVal app_type As String) As elraRix.EmagazineService.reviews() Implements elraRix.EmagazineService.ServiceSoap.getreviews
            ' pagenumber and pagesize are forwarded with no check, so any paging limits are
            ' applied only by the service.
            Return MyBase.Channel.getreviews(bookidautosub, pagenumber, pagesize, app_type)
        End Function
        
        Public Function syncbookedbooksbyid(ByVal userid As Integer) As Integer() Implements elraRix.EmagazineService.ServiceSoap.syncbookedbooksbyid
            Return MyBase.Channel.syncbookedbooksbyid(userid)
        End Function
        
        Public Function syncbookedbooks(ByVal userid As Integer) As elraRix.EmagazineService.Book() Implements elraRix.EmagazineService.ServiceSoap.syncbookedbooks
            Return MyBase.Channel.syncbookedbooks(userid)
        End Function
        
        Public Function checkusercountry(ByVal ipaddress As String, ByVal countrycode As String) As Integer Implements elraRix.EmagazineService.ServiceSoap.checkusercountry
            ' Both values are forwarded exactly as the caller passes them.
            Return MyBase.Channel.checkusercountry(ipaddress, countrycode)
        End Function
        
        Public Function login(ByVal username As String, ByVal password As String, ByVal version As String, ByVal device_id As String, ByVal device_type As String, ByVal app_type As String) As Integer Implements elraRix.EmagazineService.ServiceSoap.login
            ' Forwards device_id before device_type. loginstudent takes those two after password,
            ' with version last.
            Return MyBase.Channel.login(username, password, version, device_id, device_type, app_type)
        End Function
        
        Public Function loginHCTWeb(ByVal username As String, ByVal password As String, ByVal version As String, ByVal device_id As String, ByVal device_type As String, ByVal app_type As String) As Integer Implements elraRix.EmagazineService.ServiceSoap.loginHCTWeb
            Return MyBase.Channel.loginHCTWeb(username, password, version, device_id, device_type, app_type)
        End Function
        
        Public Function createusercoupons(ByVal count As Integer, ByVal gid As Integer, ByVal appname As String, ByVal startwith As String) As Integer Implements elraRix.EmagazineService.ServiceSoap.createusercoupons
            Return MyBase.Channel.createusercoupons(count, gid, appname, startwith)
        End Function
        
        Public Function loginICDL(ByVal username As String, ByVal password As String, ByVal version As String, ByVal device_id As String, ByVal device_type As String, ByVal app_type As String) As elraRix.EmagazineService.loginInfo Implements elraRix.EmagazineService.ServiceSoap.loginICDL
            ' Returns the loginInfo object from the service instead of an Integer code.
            Return MyBase.Channel.loginICDL(username, password, version, device_id, device_type, app_type)
        End Function
        
        Public Function loginICDLnew(ByVal username As String, ByVal password As String, ByVal version As String, ByVal device_id As String, ByVal device_type As String, ByVal app_type As String) As elraRix.EmagazineService.loginInfo Implements elraRix.EmagazineService.ServiceSoap.loginICDLnew
            Return MyBase.Channel.loginICDLnew(username, password, version, device_id, device_type, app_type)
        End Function
        
        Public Function bookdownloaded(ByVal userid As Integer, ByVal bookidautosub As Integer, ByVal app_type As String) As Integer Implements elraRix.EmagazineService.ServiceSoap.bookdownloaded
            Return MyBase.Channel.bookdownloaded(userid, bookidautosub, app_type)
        End Function
        
        Public Function updatebookdownloadedinfo(ByVal userid As Integer, ByVal bookidautosub As Integer, ByVal percent_read As Double, ByVal time_read As Double) As Integer Implements elraRix.EmagazineService.ServiceSoap.updatebookdownloadedinfo
            ' The Doubles are forwarded without rounding or range checks.
            Return MyBase.Channel.updatebookdownloadedinfo(userid, bookidautosub, percent_read, time_read)
        End Function
        
        Public Function checkICDLversion(ByVal username As String) As Integer Implements elraRix.EmagazineService.ServiceSoap.checkICDLversion
            Return MyBase.Channel.checkICDLversion(username)
        End Function
        
        Public Function update_connectiontype(ByVal connectiontype As Integer, ByVal userid As Integer) As Integer Implements elraRix.EmagazineService.ServiceSoap.update_connectiontype
            ' connectiontype is forwarded first and userid second, matching the contract.
            Return MyBase.Channel.update_connectiontype(connectiontype, userid)
        End Function
        
        Public Function check_connectiontype(ByVal username As String) As Integer Implements elraRix.EmagazineService.ServiceSoap.check_connectiontype
            Return MyBase.Channel.check_connectiontype(username)
        End Function
        
        Public Function sync(ByVal id As Integer, ByVal version As String, ByVal device_id As String, ByVal device_type As String, ByVal app_type As String) As String Implements elraRix.EmagazineService.ServiceSoap.sync
            ' The String result is returned untouched; any parsing of it is left to the caller.
            Return MyBase.Channel.sync(id, version, device_id, device_type, app_type)
        End Function
        
        Public Function setcouponnumber(ByVal userid As Integer, ByVal couponnumber As Integer) As Integer Implements elraRix.EmagazineService.ServiceSoap.setcouponnumber
            Return MyBase.Channel.setcouponnumber(userid, couponnumber)
        End Function
        
        Public Function signout(ByVal userid As Integer, ByVal device_id As String) As String Implements elraRix.EmagazineService.ServiceSoap.signout
            ' signout gives back a String and signoutbytype an Integer. Each returns whatever its
            ' operation sends.
            Return MyBase.Channel.signout(userid, device_id)
        End Function
        
        Public Function signoutbytype(ByVal userid As Integer, ByVal device_id As String, ByVal app_type As String) As Integer Implements elraRix.EmagazineService.ServiceSoap.signoutbytype
            Return MyBase.Channel.signoutbytype(userid, device_id, app_type)
        End Function
        
        Public Function ChangePassword(ByVal userid As Integer, ByVal Oldpass As String, ByVal Newpass As String) As String Implements elraRix.EmagazineService.ServiceSoap.ChangePassword
            ' Both passwords are sent together in this single call.
            Return MyBase.Channel.ChangePassword(userid, Oldpass, Newpass)
        End Function
        
        Public Function SendPasswordbyMail(ByVal email As String, ByVal password As String) As String Implements elraRix.EmagazineService.ServiceSoap.SendPasswordbyMail
            Return MyBase.Channel.SendPasswordbyMail(email, password)
        End Function
        
        Public Function SendPasswordbyMailbyApp(ByVal email As String, ByVal password As String, ByVal apptype As String) As String Implements elraRix.EmagazineService.ServiceSoap.SendPasswordbyMailbyApp
            ' Forwards apptype under its own spelling, as the contract declares it.
            Return MyBase.Channel.SendPasswordbyMailbyApp(email, password, apptype)
        End Function
        
        Public Function updateDeviceid(ByVal email As String, ByVal OlddeviceId As String, ByVal NewdeviceId As String) As String Implements elraRix.EmagazineService.ServiceSoap.updateDeviceid
            Return MyBase.Channel.updateDeviceid(email, OlddeviceId, NewdeviceId)
        End Function
        
        Public Sub savechosenbooks(ByVal userid As Integer, ByVal books As String) Implements elraRix.EmagazineService.ServiceSoap.savechosenbooks
            ' The books String is forwarded whole; no splitting or validation happens here.
            MyBase.Channel.savechosenbooks(userid, books)
        End Sub
        
        Public Function savechosenlanguage(ByVal userid As Integer, ByVal language As Integer, ByVal app_type As String) As Integer Implements elraRix.EmagazineService.ServiceSoap.savechosenlanguage
            Return MyBase.Channel.savechosenlanguage(userid, language, app_type)
        End Function
        
        Public Function getAllICDLbooks() As elraRix.EmagazineService.Book() Implements elraRix.EmagazineService.ServiceSoap.getAllICDLbooks
            ' Calls a parameterless function without parentheses, which VB allows. It is still a
            ' blocking remote call, not a property read.
            Return MyBase.Channel.getAllICDLbooks
        End Function
        
        Public Function getICDLbookslistperuser(ByVal userid As Integer, ByVal apptype As String) As elraRix.EmagazineService.Modules Implements elraRix.EmagazineService.ServiceSoap.getICDLbookslistperuser
            ' Returns one Modules object per call. getICDLbookslistperuser_old below differs only
            ' in the operation it invokes.
            Return MyBase.Channel.getICDLbookslistperuser(userid, apptype)
        End Function
        
        Public Function getICDLbookslistperuser_old(ByVal userid As Integer, ByVal apptype As String) As elraRix.EmagazineService.Modules Implements elraRix.EmagazineService.ServiceSoap.getICDLbookslistperuser_old
            Return MyBase.Channel.getICDLbookslistperuser_old(userid, apptype)
        End Function
        
        Public Function numberofallowedbooks(ByVal app_type As String) As Integer Implements elraRix.EmagazineService.ServiceSoap.numberofallowedbooks
            Return MyBase.Channel.numberofallowedbooks(app_type)
        End Function
        
        Public Function getbooks(ByVal userid As Integer) As elraRix.EmagazineService.Book() Implements elraRix.EmagazineService.ServiceSoap.getbooks
            ' getbooks, getbookspdf and getbooksepub forward the same userid to three different
            ' operations.
            Return MyBase.Channel.getbooks(userid)
        End Function
        
        Public Function getbookspdf(ByVal userid As Integer) As elraRix.EmagazineService.Book() Implements elraRix.EmagazineService.ServiceSoap.getbookspdf
            Return MyBase.Channel.getbookspdf(userid)
        End Function
        
        Public Function getbooksepub(ByVal userid As Integer) As elraRix.EmagazineService.Book() Implements elraRix.EmagazineService.ServiceSoap.getbooksepub
            Return MyBase.Channel.getbooksepub(userid)
        End Function
        
        Public Function getbooksbycat(ByVal userid As Integer, ByVal codes As String, ByVal page As Integer) As elraRix.EmagazineService.Book() Implements elraRix.EmagazineService.ServiceSoap.getbooksbycat
            ' codes and page are forwarded untouched, and so are the same values in
            ' getbooksbycat_10 and getbooksbycat2.
            Return MyBase.Channel.getbooksbycat(userid, codes, page)
        End Function
        
        Public Function getbooksbycat_10(ByVal userid As Integer, ByVal codes As String, ByVal page As Integer) As elraRix.EmagazineService.Book() Implements elraRix.EmagazineService.ServiceSoap.getbooksbycat_10
            Return MyBase.Channel.getbooksbycat_10(userid, codes, page)
        End Function
        
        Public Function getbooksbycat2(ByVal userid As Integer, ByVal codes As String, ByVal page As Integer) As elraRix.EmagazineService.Book() Implements elraRix.EmagazineService.ServiceSoap.getbooksbycat2
            Return MyBase.Channel.getbooksbycat2(userid, codes, page)
        End Function
        
        Public Function getbooksbypage(ByVal userid As Integer, ByVal page As Integer) As elraRix.EmagazineService.Book() Implements elraRix.EmagazineService.ServiceSoap.getbooksbypage
            Return MyBase.Channel.getbooksbypage(userid, page)
        End Function
        
        Public Function getbooksbycatallpages(ByVal userid As Integer, ByVal codes As String) As elraRix.EmagazineService.Book() Implements elraRix.EmagazineService.ServiceSoap.getbooksbycatallpages
            Return MyBase.Channel.getbooksbycatallpages(userid, codes)
        End Function
        
        Public Function getbooksidsbycat(ByVal userid As Integer, ByVal codes As String) As elraRix.EmagazineService.Book() Implements elraRix.EmagazineService.ServiceSoap.getbooksidsbycat
            ' Returns Book() like getbooksbycatallpages, with the same arguments, but calls a
            ' separate operation.
            Return MyBase.Channel.getbooksidsbycat(userid, codes)
        End Function
        
        Public Function GetAllBooksAndAuthor(ByVal userid As Integer) As elraRix.EmagazineService.Bookauthor() Implements elraRix.EmagazineService.ServiceSoap.GetAllBooksAndAuthor
            ' Returns the Bookauthor array as deserialized.
            Return MyBase.Channel.GetAllBooksAndAuthor(userid)
        End Function
        
        Public Function getcategories() As elraRix.EmagazineService.Category() Implements elraRix.EmagazineService.ServiceSoap.getcategories
            ' Another parameterless remote call written without parentheses; it returns the
            ' category array.
            Return MyBase.Channel.getcategories
        End Function
        
        Public Function GetBookInfoByTitle(ByVal userid As Integer, ByVal title As String) As elraRix.EmagazineService.Book Implements elraRix.EmagazineService.ServiceSoap.GetBookInfoByTitle
            Return MyBase.Channel.GetBookInfoByTitle(userid, title)
        End Function
        
        Public Function GetBookid(ByVal userid As Integer, ByVal title As String) As Integer Implements elraRix.EmagazineService.ServiceSoap.GetBookid
            ' Returns only the Integer for the title, while GetBookInfoByTitle returns the whole
            ' Book.
            Return MyBase.Channel.GetBookid(userid, title)
        End Function
        
        Public Function GetBookInfoByAuthor(ByVal userid As Integer, ByVal author As String) As elraRix.EmagazineService.Book() Implements elraRix.EmagazineService.ServiceSoap.GetBookInfoByAuthor
            Return MyBase.Channel.GetBookInfoByAuthor(userid, author)
        End Function
        
        Public Function GetBookInfo_tobook(ByVal idautosub As Integer) As elraRix.EmagazineService.Book Implements elraRix.EmagazineService.ServiceSoap.GetBookInfo_tobook
            ' Sends no userid, only idautosub.
            Return MyBase.Channel.GetBookInfo_tobook(idautosub)
        End Function
        
        Public Function GetBookInfoById(ByVal userid As Integer, ByVal id As Integer) As elraRix.EmagazineService.Book Implements elraRix.EmagazineService.ServiceSoap.GetBookInfoById
            Return MyBase.Channel.GetBookInfoById(userid, id)
        End Function
        
        Public Function createstudentwithvalidation(ByVal username As String, ByVal password As String, ByVal firstname As String, ByVal lastname As String, ByVal app_type As String) As Integer Implements elraRix.EmagazineService.ServiceSoap.createstudentwithvalidation
            ' Forwards the five Strings in the contract's order, with password second.
            Return MyBase.Channel.createstudentwithvalidation(username, password, firstname, lastname, app_type)
        End Function
        
        Public Function loginstudent(ByVal username As String, ByVal password As String, ByVal device_id As String, ByVal device_type As String, ByVal version As String, ByVal app_type As String) As Integer Implements elraRix.EmagazineService.ServiceSoap.loginstudent
            ' Forwards in loginstudent's own order: device_id, device_type, version, app_type.
            Return MyBase.Channel.loginstudent(username, password, device_id, device_type, version, app_type)
        End Function
        
        Public Function sendactivationemail(ByVal username As String, ByVal app_type As String) As Integer Implements elraRix.EmagazineService.ServiceSoap.sendactivationemail
            ' The Integer result is passed back unchanged.
            Return MyBase.Channel.sendactivationemail(username, app_type)
        End Function
        
        Public Function GetbooksExercisesICDL(ByVal userid As Integer, ByVal app_type As String) As elraRix.EmagazineService.Book() Implements elraRix.EmagazineService.ServiceSoap.GetbooksExercisesICDL
            ' The Book array from the service is returned as received.
            Return MyBase.Channel.GetbooksExercisesICDL(userid, app_type)
        End Function
        
        Public Function getoldbooksbypage(ByVal userid As Integer, ByVal page As Integer) As elraRix.EmagazineService.Book() Implements elraRix.EmagazineService.ServiceSoap.getoldbooksbypage
            ' Same shape as getbooksbypage, but calls the getoldbooksbypage operation.
            Return MyBase.Channel.getoldbooksbypage(userid, page)
        End Function
    End Class
End Namespace
