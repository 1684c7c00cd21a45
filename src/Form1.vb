''' <summary>
''' Runs the main window of a desktop reader that signs a customer in through a SOAP web service,
''' mirrors that customer's issue list into a local Jet database, downloads each issue as numbered
''' part PDFs, merges them and password-protects them with iTextSharp, and shows them as covers, as
''' a list or in an embedded PDF viewer. Form1_Load fixes the order: open the local connection, read
''' the saved year, log in, sync tables, merge finished parts, start downloading, then draw the
''' covers. Downloads chain through the WebClient completion handler, which records each part,
''' starts the next one and runs the merge again. The counters i and j, the scratch string query,
''' ErrMessage and dsUserMags are class fields shared by every method, not locals.
''' </summary>
Public Class Form1
    'Access Connection object
    Public myAccConn As OleDb.OleDbConnection
    Public userEmail As String
    Public userPassword As String

    ''' <summary>
    ''' Each method sets this before a risky stage, so the MsgBox in its Catch block shows the text
    ''' of the last stage reached.
    ''' </summary>
    Public ErrMessage As String 'helps to customize error messages
    ''' <summary>
    ''' Holds the startup folder plus Data and a separator, set in Form1_Load. Every local path
    ''' (database, part PDFs, merged PDFs, cover GIFs) is built by appending a file name to it.
    ''' </summary>
    Public dataFolder As String
    ''' <summary>
    ''' Shared scratch string. Depending on the method it holds SQL text, a file path or a download
    ''' URL, so its value only means something right after the line that set it.
    ''' </summary>
    Public query As String
    ''' <summary>
    ''' The decrypted password of the issue being opened. displayMag fills it, and myTimer_Tick
    ''' types it into the viewer's password window.
    ''' </summary>
    Public CurrMagPassword As String
    ''' <summary>
    ''' Sent to savechosenbooks after frmLanguage or frmBookList closes. The old-version path
    ''' empties it before showing frmBookList, so whatever it holds after that dialog is what gets
    ''' saved.
    ''' </summary>
    Public ChosenBooks As String
    ''' <summary>
    ''' Customer id used in every local query and service call. 0 means nobody is logged in, and
    ''' FillTables, KickStartDownloading and FormClosing skip their work in that case.
    ''' </summary>
    Public custID As Integer
    Public booksChosen As Integer
    Public LanguageChosen As Integer
    ''' <summary>
    ''' Filled from the service on first login, from AllBooks2 in the new-version path or from
    ''' numberofallowedbooks in the old one.
    ''' </summary>
    Public NumberOfAllowedBooks As Integer
    ''' <summary>
    ''' Full book list that the old-version login path loads before showing frmBookList.
    ''' </summary>
    Public AllBooks() As EmagazineService.Book
    ''' <summary>
    ''' Per-user book list that the new-version login path loads before showing frmLanguage.
    ''' </summary>
    Public AllBooks2 As EmagazineService.Modules
    ''' <summary>
    ''' When True, the logout timer is not started and the login-count labels stay hidden. Sign-out
    ''' only runs if NeededInternet became True, and FillTables may skip the service sync.
    ''' </summary>
    Public OfflineUser As Boolean = False
    ''' <summary>
    ''' Empty means GetMAC picks the first interface that is up and stores its Id here. Once it is
    ''' set, GetMAC looks up that same Id even if the interface is down.
    ''' </summary>
    Public pcNIC As String = "" 'should set in initial login and save to DB. 
    ''' <summary>
    ''' 24 bytes is a 192-bit key, a size RijndaelManaged accepts. EncryptString and DecryptString
    ''' both use this key, so rows written with one key can only be read back with the same key.
    ''' </summary>
    Private myKey() As Byte = New Byte(23) {}
    ''' <summary>
    ''' 16 bytes matches RijndaelManaged's default 128-bit block size, which CreateEncryptor and
    ''' CreateDecryptor require of the IV.
    ''' </summary>
    Private myIV() As Byte = New Byte(15) {} 'yes you can publicly know the IV... the security is in the key
    ''' <summary>
    ''' Prefix of the window title. The login methods append the signed-in email to it.
    ''' </summary>
    Private InitialFormText As String = "elraRix"

    ''' <summary>
    ''' Cache of the issues rows for custID. FillUserMagsDataset clears and refills it, and the
    ''' download, merge and password lookups index its first table by row number.
    ''' </summary>
    Public dsUserMags As New DataSet
    Public dsEVRAVIK As New DataSet
    ''' <summary>
    ''' WithEvents lets the Handles clauses below wire progress and completion. Only one
    ''' asynchronous download runs at a time, and the completion handler starts the next one.
    ''' </summary>
    Private WithEvents myDownloader As New Net.WebClient
    Private mySqlConnString As String
    Private myAccConnString As String
    Private coverPic As String
    Private issueName As String
    Private i As Integer
    Private j As Integer
    ''' <summary>
    ''' The issue id of the cover last pressed with a mouse button. The archive, restore and delete
    ''' menu handlers act on it.
    ''' </summary>
    Private CurrentIssueID As Integer
    ''' <summary>
    ''' A row index into dsUserMags, not an issue id. The download loops use it as their counter, so
    ''' after Exit For it points at the row whose part is in flight, and the completion handler
    ''' relies on that.
    ''' </summary>
    Private CurrentDownloadID As Integer
    ''' <summary>
    ''' The 1-based number of the part being downloaded. 0 means no download was started by the last
    ''' scan.
    ''' </summary>
    Private CurrentDownloadPartNum As Integer
    ''' <summary>
    ''' 0 means all years, -1 means the archive view, and any other value is a calendar year. It is
    ''' read from and saved to the currents table.
    ''' </summary>
    Private CurrentYear As Integer
    ''' <summary>
    ''' Read and saved together with CurrentYear. Nothing else in this class changes it.
    ''' </summary>
    Private CurrentMonth As Integer
    ''' <summary>
    ''' Set by btnCancel so the completion handler ignores the cancelled download instead of
    ''' recording a part.
    ''' </summary>
    Private DownloadCanceled As Boolean = False
    ''' <summary>
    ''' Set whenever a download starts. It forces sign-out on close or logout even for an offline
    ''' user.
    ''' </summary>
    Private NeededInternet As Boolean = False
    Private MeActive As Boolean = True
    Private pageRTL As Char = "R"c
    ''' <summary>
    ''' Engine for EncryptString and DecryptString, which use its default mode and padding with
    ''' myKey and myIV.
    ''' </summary>
    Private myRijndael As New System.Security.Cryptography.RijndaelManaged
    ''' <summary>
    ''' Rebuilt by FillContextMenu before each use and attached to every cover label.
    ''' </summary>
    Private myContextMenu As New ContextMenu
    ''' <summary>
    ''' These three items are built once and reused. Form1_Load wires their Click handlers, and
    ''' FillContextMenu decides which of them appear.
    ''' </summary>
    Private mnuMove2Archive As New MenuItem("&نقل إلى الأرشيف")
    Private mnuRestore As New MenuItem("إ&عادة إلى السنة الصحيحة")
    Private mnuDelete As New MenuItem("&حذف نهائي")
    Const WM_ACTIVATEAPP As Integer = &H1C
    ''' <summary>
    ''' ANSI window-title reader. myTimer_Tick uses it on the foreground window to spot the viewer's
    ''' password prompt.
    ''' </summary>
    <System.Runtime.InteropServices.DllImport("user32", EntryPoint:="GetWindowTextA", CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True, ExactSpelling:=True)>
    Private Shared Function GetWindowText(ByVal hwnd As IntPtr, ByVal lpString As System.Text.StringBuilder, ByVal cch As Integer) As Integer
    End Function

    ''' <summary>
    ''' Returns the handle of the window that currently has focus. myTimer_Tick passes it to
    ''' GetWindowText.
    ''' </summary>
    <System.Runtime.InteropServices.DllImport("user32.dll", EntryPoint:="GetForegroundWindow", ExactSpelling:=True, CharSet:=System.Runtime.InteropServices.CharSet.Auto)>
    Public Shared Function GetForegroundWindow() As IntPtr
    End Function

    Private th As IntPtr
    ''' <summary>
    ''' A 256-character buffer. Its Capacity is passed as the maximum length, so longer titles are
    ''' cut off.
    ''' </summary>
    Private title As New System.Text.StringBuilder(256)
    ''' <summary>
    ''' Starts as the current input language. Form1_Load then replaces it with an installed English
    ''' one, so the viewer gets English keys before a password is typed.
    ''' </summary>
    Private EnglishInput As InputLanguage
    ''' <summary>
    ''' A single client instance serves every call: login, book lists, chosen-book saving and
    ''' sign-out.
    ''' </summary>
    Public MyService As New EmagazineService.ServiceSoapClient("ServiceSoap") 'these are the same params as in the web.config file

    ''' <summary>
    ''' Result of getbookspdf for custID. The download code takes Url and ImagePath from it by issue
    ''' id, and GenerateQuery limits the display to its ids. It stays Nothing when FillTables
    ''' returns before the service call.
    ''' </summary>
    Private hisBooks As EmagazineService.Book()

    Public Enum eLanguage
        Arabic = 0
    End Enum

    ''' <summary>
    ''' Order matters here. The connection string needs dataFolder, ReadCurrents needs the
    ''' connection, and Me.Show puts the main window up before the modal login. FillTables must run
    ''' before MergeNeedingPDFs and KickStartDownloading, because they read the dsUserMags and
    ''' hisBooks it fills.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        dataFolder = Application.StartupPath
        ' Makes sure there is exactly one separator before Data. Startup path C:\App and C:\App\
        ' both end up as C:\App\Data\.
        If Not dataFolder.EndsWith("\") Then
            dataFolder &= IO.Path.DirectorySeparatorChar
        End If
        dataFolder += "Data" & IO.Path.DirectorySeparatorChar
        myAccConnString = "Provider=Microsoft.Jet.OLEDB.4.0;Jet OLEDB:Database Password=YOUR_DB_PASSWORD;Data Source=" & dataFolder &
                                "mags.evravik;Mode=12;"

        Try
            ErrMessage = "خطأ في الاتصال المحلي"
            ' Only constructs the connection object. The database is first opened by ReadCurrents.
            myAccConn = New OleDb.OleDbConnection(myAccConnString)
        Catch ex As Exception
            MsgBox(ErrMessage)
        End Try
        ' Runs before login so CurrentYear is ready when the year combo and covers are drawn.
        ReadCurrents()
        AddHandler mnuMove2Archive.Click, AddressOf mnuMove2Archive_Click
        AddHandler mnuRestore.Click, AddressOf mnuRestore_Click
        AddHandler mnuDelete.Click, AddressOf mnuDelete_Click

        Me.Show()
        ' There is no Exit For in this loop, so the last installed language whose English culture
        ' name contains "eng" wins. If none matches, the current language is kept.
        EnglishInput = InputLanguage.CurrentInputLanguage
        For i = 0 To InputLanguage.InstalledInputLanguages.Count - 1
            If InputLanguage.InstalledInputLanguages(i).Culture.EnglishName.ToLower.Contains("eng") Then
                EnglishInput = InputLanguage.InstalledInputLanguages(i)
            End If
        Next

        ' If frmLogin reports Cancel, Login ends the program here, so the later steps only run
        ' after a login attempt.
        Login()
        FillTables()
        MergeNeedingPDFs()
        KickStartDownloading(False)
        RefreshDisplay()
    End Sub

    ''' <summary>
    ''' Signs out only if someone logged in and the session used the network. SaveCurrents runs in
    ''' every case so the chosen year survives a restart.
    ''' </summary>
    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) _
        Handles Me.FormClosing
        'check if closing due to session ending before user's intended action
        If Not custID = 0 Then
            If NeededInternet Or Not OfflineUser Then
                Do
                    Try
                        i = 0
                        ' i is reset to 0 first, so a call that throws counts as a failure.
                        ' Pressing Cancel on the retry box leaves the loop without signing out.
                        i = MyService.signoutbytype(custID, GetMAC(), "DALRARIX")
                    Catch ex As Exception
                    End Try
                    If i <> 1 AndAlso MsgBox("حصل خطأ غير متوقع 2 في الإنهاء. سنعاود المحاولة مرة أخرى", MsgBoxStyle.RetryCancel) = MsgBoxResult.Cancel Then Exit Do
                Loop Until i = 1
            End If
        End If
        'save convenient things
        SaveCurrents()
    End Sub

#Region "My Methods"

    ''' <summary>
    ''' The logout timer is stopped so it cannot fire while the modal dialog is up. A successful
    ''' GetUserID or GetUserID_offline starts it again. A Tag of "Cancel" ends the whole process
    ''' with End.
    ''' </summary>
    Private Sub Login()
        'shows the login form
        Try
            myLogoutTimer.Stop()
            frmLogin.ShowDialog()
            If frmLogin.Tag = "Cancel" Then
                MsgBox("تسجيل الدخول إلزامي. أعد تشغيل البرنامج وحاول من جديد")
                End
            End If
        Catch ex As Exception
            MsgBox("خطأ خلال تسجيل الدخول" & vbCr & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the service's user id, or 0 if the login is refused or an exception is caught. On
    ''' success it titles the window, shows the login count and, on a first login, shows the
    ''' book-choice dialog and saves the choice. A negative or zero id is turned into a message
    ''' instead.
    ''' </summary>
    Function GetUserID(ByVal WhichEmail As String, ByVal WhichPassword As String) As Integer
        Dim LoginInfo As EmagazineService.loginInfo

        GetUserID = 0
        Try
            ErrMessage = "خطأ في استخراج عنوان المستخدم"
            ErrMessage = "خطأ في استخراج هوية المستخدم"
            ' Sends the fixed client version string, the MAC from GetMAC, the device type and the
            ' product tag along with the credentials.
            LoginInfo = MyService.loginICDL(WhichEmail, WhichPassword, "1.1.1", GetMAC, "PC", "DALRARIX")
            ' Only positive ids are real users. 0 and negative values are the refusal codes
            ' handled in the Else branch.
            If LoginInfo.userid > 0 Then
                GetUserID = LoginInfo.userid
                Me.Text = InitialFormText & "     اسم المستخدم: " & WhichEmail
                lblLoginCount.Text = LoginInfo.logincount
                lblLoginText.Visible = True
                lblLoginCount.Visible = True


                'check if updated version
                If MyService.checkICDLversion(WhichEmail) = 1 Then
                    'new version
                    If LoginInfo.newuser <> 0 Then
                        'get all allowed books
                        AllBooks2 = MyService.getICDLbookslistperuser(GetUserID, "DALRARIX")
                        ' checkICDLversion returning 1 selects the per-user list and the language
                        ' dialog. Any other value uses the older global list and book dialog. In
                        ' both paths the dialog only appears when newuser is non-zero.
                        NumberOfAllowedBooks = AllBooks2.totalnumberofallowedbooks
                        frmLanguage.ShowDialog() 'show the language selection page by itself
                        ' i becomes 1 only after savechosenbooks returns without throwing, so this
                        ' loop retries until the save succeeds, with no way out from the message
                        ' box.
                        Do
                            Try
                                i = 0
                                MyService.savechosenbooks(GetUserID, ChosenBooks)
                                i = 1
                            Catch ex As Exception
                                MsgBox("حصل خطأ غير متوقع 1 في الحفظ. سنعاود المحاولة مرة أخرى")
                            End Try
                        Loop Until i = 1
                    Else
                        'old user in new version here we don't want to show book list. old code using outdated code below
                    End If
                Else
                    'old version
                    NumberOfAllowedBooks = MyService.numberofallowedbooks("DALRARIX")
                    AllBooks = MyService.getAllICDLbooks()
                    ChosenBooks = ""
                    'if newuser=1 then it is a MUST that the user to show book list, and can be shown only once
                    If LoginInfo.newuser <> 0 Then
                        'show the book listing page... disable closing while not at the right page
                        frmBookList.ShowDialog()

                        Do
                            Try
                                i = 0
                                MyService.savechosenbooks(GetUserID, ChosenBooks)
                                i = 1
                            Catch ex As Exception
                                MsgBox("حصل خطأ غير متوقع 2 في الحفظ. سنعاود المحاولة مرة أخرى")
                            End Try
                        Loop Until i = 1
                    End If
                End If
                ' Only reached on success, so the auto-logout countdown runs only for a signed-in
                ' user.
                myLogoutTimer.Start()
            Else
                ' -2 to -5 share one message here, while GetUserID_offline gives each of them its
                ' own text.
                Select Case LoginInfo.userid
                    Case 0
                        MsgBox("اسم المستخدم غير موجود")
                    Case -1
                        MsgBox("كلمة المرور غير صحيحة")
                    Case -5, -4, -3, -2
                        MsgBox("لقد قمت بتسجيل الدخول من جهاز مختلف، يرجى تسجيل الخروج منه للمضي قدماً")
                End Select
            End If
        Catch exx As Exception
            MsgBox(ErrMessage & vbCr & exx.Message)
        End Try
    End Function

    ''' <summary>
    ''' Same flow as GetUserID, but through loginICDLnew, with a RetryCancel box on every retry loop
    ''' and one message for each refusal code. When add2DB is True it also stores a local users row
    ''' and reports the connection type to the service.
    ''' </summary>
    Function GetUserID_offline(ByVal WhichEmail As String, ByVal WhichPassword As String, ByVal add2DB As Boolean) As Integer
        Dim rowsInserted As Integer
        Dim LoginInfo As EmagazineService.loginInfo

        GetUserID_offline = 0
        Try
            ErrMessage = "خطأ 2 في استخراج هوية المستخدم"
            ' Clearing pcNIC makes the GetMAC call inside the login pick the first active
            ' interface again. That interface's Id is then what gets encrypted into userN below.
            pcNIC = ""
            LoginInfo = MyService.loginICDLnew(WhichEmail, WhichPassword, "1.1.1", GetMAC, "PC", "DALRARIX")
            If LoginInfo.userid > 0 Then
                GetUserID_offline = LoginInfo.userid
                Me.Text = InitialFormText & "     اسم المستخدم: " & WhichEmail
                ' Offline users never see the login count labels.
                If Not OfflineUser Then
                    lblLoginCount.Text = LoginInfo.logincount
                    lblLoginCount.Visible = True
                    lblLoginText.Visible = True
                End If

                'add user data to DB
                If add2DB Then
                    ' The users row keeps the email and password as plain parameters and four
                    ' values as Base64 ciphertext from EncryptString. OfflineUser is concatenated
                    ' as VB Boolean text. The two AddWithValue calls must stay in the order of the
                    ' ? marks, because OLE DB binds parameters by position, not by name.
                    If myAccConn.State = ConnectionState.Closed Then
                        myAccConn.Open()
                    End If
                    'userEmail ---------- WhichEmail
                    'userPassword ---------- WhichPassword
                    'userOffline ---------- OfflineUser
                    'userI ---------- GetUserID_offline
                    'userE ---------- LoginInfo.expirydate
                    'userD ---------- GetMAC
                    'userN ---------- pcNIC
                    query = "INSERT INTO users (userEmail, userPassword, userOffline, userI, userE, userD, userN) " &
                        "VALUES (?, ?, " & OfflineUser & ", """ &
                        EncryptString(GetUserID_offline) & """, """ & EncryptString(LoginInfo.expirydate) &
                        """, """ & EncryptString(GetMAC) & """, """ & EncryptString(pcNIC) & """)"
                    Dim myUser As New OleDb.OleDbCommand
                    myUser.Connection = myAccConn
                    myUser.CommandText = query
                    ' If() turns a Nothing email or password into an empty string before it is
                    ' bound.
                    myUser.Parameters.AddWithValue("@userEmail", If(WhichEmail, ""))
                    myUser.Parameters.AddWithValue("@userPassword", If(WhichPassword, ""))
                    rowsInserted = myUser.ExecuteNonQuery
                    'in any case, save type of connectivity that is used
                    Do
                        Try
                            i = 0
                            ' Reports 0 for an offline user and 1 otherwise. A thrown call leaves
                            ' i at 0 and triggers the retry prompt.
                            i = MyService.update_connectiontype(IIf(OfflineUser, 0, 1), GetUserID_offline)
                        Catch ex As Exception
                        End Try
                        If i <> 1 AndAlso MsgBox("حصل خطأ غير متوقع في حفظ نمط الاستخدام. سنعاود المحاولة مرة أخرى", MsgBoxStyle.RetryCancel) = MsgBoxResult.Cancel Then Exit Do
                    Loop Until i = 1
                End If

                'check if updated version
                If MyService.checkICDLversion(WhichEmail) = 1 Then
                    'new version
                    If LoginInfo.newuser <> 0 Then
                        'get all allowed books
                        AllBooks2 = MyService.getICDLbookslistperuser(GetUserID_offline, "DALRARIX")
                        NumberOfAllowedBooks = AllBooks2.totalnumberofallowedbooks
                        frmLanguage.ShowDialog() 'show the language selection page by itself
                        Do
                            Try
                                i = 0
                                MyService.savechosenbooks(GetUserID_offline, ChosenBooks)
                                i = 1
                            Catch ex As Exception
                                If MsgBox("حصل خطأ غير متوقع 3 في الحفظ. سنعاود المحاولة مرة أخرى", MsgBoxStyle.RetryCancel) = MsgBoxResult.Cancel Then Exit Do
                            End Try
                        Loop Until i = 1
                    Else
                        'old user in new version here we don't want to show book list. old code using outdated code below
                    End If
                Else
                    'old version
                    NumberOfAllowedBooks = MyService.numberofallowedbooks("DALRARIX")
                    AllBooks = MyService.getAllICDLbooks()
                    ChosenBooks = ""
                    'if newuser=1 then it is a MUST that the user to show book list, and can be shown only once
                    If LoginInfo.newuser <> 0 Then
                        'show the book listing page... disable closing while not at the right page
                        frmBookList.ShowDialog()

                        Do
                            Try
                                i = 0
                                MyService.savechosenbooks(GetUserID_offline, ChosenBooks)
                                i = 1
                            Catch ex As Exception
                                If MsgBox("حصل خطأ غير متوقع 4 في الحفظ. سنعاود المحاولة مرة أخرى", MsgBoxStyle.RetryCancel) = MsgBoxResult.Cancel Then Exit Do
                            End Try
                        Loop Until i = 1
                    End If
                End If
                ' Offline sessions have no auto-logout timer.
                If Not OfflineUser Then myLogoutTimer.Start()
            Else
                ' The English half of each message shows what each refusal code means. -6 asks for
                ' an updated program.
                Select Case LoginInfo.userid
                    Case 0
                        MsgBox("user does not exist" & vbCr & "اسم المستخدم غير موجود")
                    Case -1
                        MsgBox("incorrect password" & vbCr & "كلمة المرور غير صحيحة")
                    Case -2
                        MsgBox("already logged in on another device. please log off there to continue working here" & vbCr & "لقد قمت بتسجيل الدخول من جهاز مختلف، يرجى تسجيل الخروج منه للمضي قدماً")
                    Case -3
                        MsgBox("not allowed to login, limit reached" & vbCr & "لا يحق لك تسجيل الدخول فقد وصلت إلى الحدود المسموحة لك")
                    Case -4
                        MsgBox("expired user" & vbCr & "انتهت صلاحية هذا الحساب")
                    Case -5
                        MsgBox("deactivated account" & vbCr & "تم تعطيل هذا الحساب")
                    Case -6
                        MsgBox("Kindly download and install the updated version of the software" & vbCr & "يرجى تحميل وتثبيت النسخة المحدثة من البرنامج")
                End Select

            End If
        Catch exx As Exception
            MsgBox(ErrMessage & vbCr & exx.Message)
        End Try
    End Function

    ''' <summary>
    ''' Returns the chosen interface's address as hex digits without separators. On the first call
    ''' it picks the first interface that is up and stores its Id in pcNIC. Later calls match that
    ''' Id whatever its status. It returns an empty string when no interface qualifies.
    ''' </summary>
    Function GetMAC() As String
        GetMAC = ""
        Dim NICs As Net.NetworkInformation.NetworkInterface() = Net.NetworkInformation.NetworkInterface.GetAllNetworkInterfaces
        Dim myNic As Net.NetworkInformation.NetworkInterface
        For Each myNic In NICs
            If pcNIC = "" Then
                'case for first execution of the software
                If myNic.OperationalStatus = Net.NetworkInformation.OperationalStatus.Up Then
                    ' Because of Exit For, only one address is ever appended to the empty string.
                    GetMAC &= myNic.GetPhysicalAddress.ToString
                    pcNIC = myNic.Id
                    Exit For
                End If
            Else
                'we know which NIC works for this pc. simply retrieve its ID and mac. even if inactive
                If myNic.Id = pcNIC Then
                    GetMAC &= myNic.GetPhysicalAddress.ToString
                    Exit For
                End If
            End If
        Next
        Return GetMAC
    End Function

    ''' <summary>
    ''' Reads the single row with ID 1 from currents. If that row is missing, CurrentYear and
    ''' CurrentMonth become 0, which means all years.
    ''' </summary>
    Private Sub ReadCurrents()
        Dim adapter As New OleDb.OleDbDataAdapter
        Dim ds As New DataSet
        Try
            ErrMessage = "خطأ في قراءة المحفوظات"
            If myAccConn.State = ConnectionState.Closed Then
                myAccConn.Open()
            End If
            'read current year and month
            query = "SELECT * FROM currents WHERE (ID = 1)"
            adapter.SelectCommand = New OleDb.OleDbCommand(query, myAccConn)
            adapter.Fill(ds)
            If ds.Tables(0).Rows.Count > 0 Then
                CurrentYear = ds.Tables(0).Rows(0).Item("CurrentYear")
                CurrentMonth = ds.Tables(0).Rows(0).Item("CurrentMonth")
            Else
                CurrentYear = 0
                CurrentMonth = 0
            End If
        Catch exx As Exception
            MsgBox(ErrMessage)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the current year and month back to row 1 with an UPDATE only. If that row does not
    ''' exist, nothing is stored and j is 0.
    ''' </summary>
    Private Sub SaveCurrents()
        Dim adapter As New OleDb.OleDbDataAdapter
        Dim ds As New DataSet

        Try
            ErrMessage = "خطأ في تخزين المحفوظات"
            If myAccConn.State = ConnectionState.Closed Then
                myAccConn.Open()
            End If
            'update 
            query = "UPDATE currents SET CurrentYear = " & CurrentYear & ", "
            query &= "CurrentMonth = " & CurrentMonth & " WHERE (ID = 1)"
            Dim myCurrent As New OleDb.OleDbCommand
            myCurrent.Connection = myAccConn
            myCurrent.CommandText = query
            j = myCurrent.ExecuteNonQuery
        Catch exx As Exception
            MsgBox(ErrMessage)
        End Try
    End Sub

    ''' <summary>
    ''' Brings the local issues table in line with the service. It loads the local rows, asks the
    ''' service for the customer's books, inserts rows for new ids and updates rows whose parts need
    ''' resetting or whose part count changed. Offline users with local rows skip the service unless
    ''' something is still unfinished.
    ''' </summary>
    Private Sub FillTables()
        Dim myRowIndex As Integer
        Try
            FillUserMagsDataset()
            ' Without a signed-in customer only the local reload above runs.
            If custID = 0 Then Exit Sub
            ErrMessage = "خطأ في المزامنة"
            If OfflineUser Then
                ' An offline user with no local rows (a first run) still goes online to get the
                ' book list.
                If dsUserMags.Tables(0).Rows.Count > 0 Then
                    ' This Exit Sub and the one below also skip the final FillUserMagsDataset
                    ' call. The reload at the start is what dsUserMags holds then.
                    If Not StillNeedsInternet() Then Exit Sub
                End If
            End If
            ' Fills hisBooks, which the download code and GenerateQuery use later.
            hisBooks = MyService.getbookspdf(custID)
            'Return value as a single string: Success/No Record Found/Failure passed in .msg property
            If hisBooks(0).msg = "No Record Found" Then
                'not even one Book record for the user
                'So no row found in the tblProd table
                Exit Sub
            End If

            'for each book in webservice
            For i = 0 To hisBooks.Count - 1
                ' A fresh command for each book keeps parameters from piling up across iterations.
                Dim myNewInsert As Boolean = True
                Dim myEncryptedPassword As String = ""
                Dim myQuery As New OleDb.OleDbCommand

                ' Linear search by issue id through the cached rows. If it finds a match,
                ' myRowIndex points at that row for the modify branch.
                For j = 0 To dsUserMags.Tables(0).Rows.Count - 1
                    'check if current book is in local tables
                    If hisBooks(i).id = dsUserMags.Tables(0).Rows(j).Item("issueID") Then
                        myNewInsert = False
                        myRowIndex = j
                        Exit For
                    End If
                Next

                'need to update local tables with info from web service (add/modify a row)
                'add
                If myNewInsert Then
                    '(userI, issueID, attribute, [date], title, partCount, partDownloaded, maxTimes, passwrd) 
                    ErrMessage = "خطأ في إدراج البيانات"
                    ' New rows always start with attribute m. Placeholders and AddWithValue calls
                    ' follow the same order: userI, issueID, date, title, partCount, optional
                    ' partDownloaded, passwrd. If 12.pdf already exists and partcount is 3, the
                    ' row gets partDownloaded 3 and maxTimes 1, so nothing is downloaded.
                    query = "INSERT INTO issues (userI, issueID, attribute, [date], title, partCount, partDownloaded, maxTimes, passwrd) VALUES ("
                    query &= "?, ?, ""m"", ?, ?, ?, "
                    myQuery.Parameters.AddWithValue("@userI", custID.ToString)
                    myQuery.Parameters.AddWithValue("@issueID", hisBooks(i).id)
                    myQuery.Parameters.AddWithValue("@date", hisBooks(i).rdate)
                    myQuery.Parameters.AddWithValue("@title", hisBooks(i).title.Trim)
                    myQuery.Parameters.AddWithValue("@partCount", hisBooks(i).partcount)
                    If My.Computer.FileSystem.FileExists(dataFolder & hisBooks(i).id & ".pdf") Then
                        query &= "?, 1, "
                        myQuery.Parameters.AddWithValue("@partDownloaded", hisBooks(i).partcount)
                    Else
                        query &= "0, 0, "
                    End If
                    ' EncryptString returns "CryptError" on failure. The check before
                    ' ExecuteNonQuery then skips the insert rather than storing that marker.
                    myEncryptedPassword = EncryptString(hisBooks(i).password)
                    query &= "?)"
                    myQuery.Parameters.AddWithValue("@passwrd", myEncryptedPassword)
                Else
                    'modify
                    ErrMessage = "خطأ في تعديل البيانات"
                    ' Counts how many of the part files 1 to partDownloaded are still present in
                    ' the data folder.
                    Dim fileExists As Integer = 0
                    For j = 1 To dsUserMags.Tables(0).Rows(myRowIndex).Item("partDownloaded")
                        query = dataFolder & dsUserMags.Tables(0).Rows(myRowIndex).Item("issueID") & "_" & j & ".pdf"
                        If My.Computer.FileSystem.FileExists(query) Then
                            fileExists += 1
                        End If
                    Next
                    query = ""
                    'If ... go restart if issue unfinished in database but all part files exist in the Data folder
                    'If ... restart if issue unfinished in database but file deleted from the Data folder by the user
                    If dsUserMags.Tables(0).Rows(myRowIndex).Item("attribute") <> "d" _
                            And (dsUserMags.Tables(0).Rows(myRowIndex).Item("partDownloaded") >= dsUserMags.Tables(0).Rows(myRowIndex).Item("partCount") _
                                And Not My.Computer.FileSystem.FileExists(dataFolder & dsUserMags.Tables(0).Rows(myRowIndex).Item("issueID") & ".pdf") _
                                And dsUserMags.Tables(0).Rows(myRowIndex).Item("maxTimes") < 2) And fileExists = 0 Then
                        query = "UPDATE issues SET partDownloaded = 0"
                    End If
                    ' A new part count from the service is appended to the same UPDATE. Its
                    ' parameter is added before the issueID one, matching the order of the
                    ' placeholders.
                    If hisBooks(i).partcount <> dsUserMags.Tables(0).Rows(myRowIndex).Item("partCount") Then
                        If query = "" Then
                            query = "UPDATE issues SET partCount = ?"
                        Else
                            query &= ", partCount = ?"
                        End If
                        myQuery.Parameters.AddWithValue("@partCount", hisBooks(i).partcount)
                    End If
                    ' The WHERE clause is added only when there is something to set. An empty
                    ' query skips execution.
                    If Not query = "" Then
                        query &= " WHERE (issueID = ?)"
                        myQuery.Parameters.AddWithValue("@issueID", hisBooks(i).id)
                    End If
                End If

                ' In the modify branch myEncryptedPassword stays empty, so only the query test
                ' decides.
                If Not myEncryptedPassword = "CryptError" And Not query = "" Then
                    myQuery.Connection = myAccConn
                    myQuery.CommandText = query
                    j = myQuery.ExecuteNonQuery
                End If

            Next
        Catch exx As Exception
            MsgBox(ErrMessage)
        End Try
        ' Runs even after a caught error, so the cache reflects whatever was written.
        FillUserMagsDataset()
    End Sub

    ''' <summary>
    ''' Clears and reloads dsUserMags with the issues rows of custID. custID is inserted as quoted
    ''' text, so userI is compared as a string. Clear keeps the table schema, and Fill adds the
    ''' fresh rows to it.
    ''' </summary>
    Private Sub FillUserMagsDataset()
        Dim adapter As New OleDb.OleDbDataAdapter

        Try
            ErrMessage = "خطأ في التعبئة"
            If myAccConn.State = ConnectionState.Closed Then
                myAccConn.Open()
            End If
            query = "SELECT * FROM issues WHERE (userI = """ & custID & """)"
            adapter.SelectCommand = New OleDb.OleDbCommand(query, myAccConn)
            dsUserMags.Clear()
            adapter.Fill(dsUserMags)
        Catch ex As Exception
            MsgBox(ErrMessage)
        End Try
    End Sub

    ''' <summary>
    ''' True when any of the customer's rows has fewer downloaded parts than parts. On an exception
    ''' it shows the message and returns the Boolean default, False.
    ''' </summary>
    Private Function StillNeedsInternet() As Boolean
        Dim adapter As New OleDb.OleDbDataAdapter
        Dim ds As New DataSet
        Try
            ErrMessage = "خطأ في تدقيق استمرارية الحاجة إلى الاتصال بالانترنت"
            If myAccConn.State = ConnectionState.Closed Then
                myAccConn.Open()
            End If
            query = "SELECT * FROM issues WHERE (userI = """ & custID & """) AND (partDownloaded < [PartCount])"
            adapter.SelectCommand = New OleDb.OleDbCommand(query, myAccConn)
            ds.Clear()
            adapter.Fill(ds)
            If ds.Tables(0).Rows.Count > 0 Then
                StillNeedsInternet = True
            Else
                StillNeedsInternet = False
            End If
        Catch ex As Exception
            MsgBox(ErrMessage)
        End Try
    End Function

    ''' <summary>
    ''' Rebuilds the cover panel and the list view from the given rows. It includes only issues with
    ''' partCount above 0 whose downloaded parts reach partCount. If the PDF viewer was showing
    ''' before, it stays in front.
    ''' </summary>
    Private Sub FillCoversList(ByVal whichDS As DataSet)
        'clear directly using: flpCovers.Controls.Clear()
        'or using recurrent loops: flpCovers.Controls(0).Dispose() never works :(... or does not remove the item
        Dim MagWasVisible As Boolean = False
        If pdfReader.Visible Then MagWasVisible = True
        ErrMessage = "خطأ في تعبئة الأغلفة"
        If flpCovers.Controls.Count > 0 Then
            ' Walks backwards because each Dispose takes the control out of the panel, which
            ' shifts the indexes of the controls after it.
            For i = flpCovers.Controls.Count - 1 To 0 Step -1
                flpCovers.Controls(i).Dispose()
            Next
        End If
        lvPdfs.Items.Clear()
        flpCovers.Controls.Clear()
        pdfReader.Visible = False
        flpCovers.Visible = True

        'read directory PDF files, retrieve png pictures and add them to the flow layout panel
        Dim mycover As Label
        For i = 0 To whichDS.Tables(0).Rows.Count - 1
            'only for completed issues... no partial issues for all books which did not finish
            If whichDS.Tables(0).Rows(i).Item("partDownloaded") >= whichDS.Tables(0).Rows(i).Item("partCount") _
                    And whichDS.Tables(0).Rows(i).Item("partCount") > 0 Then
                'compile the picture label
                mycover = New Label
                'reload the pic into the datagridview after download is completed
                query = dataFolder & whichDS.Tables(0).Rows(i).Item("issueID") & ".gif"
                If My.Computer.FileSystem.FileExists(query) Then
                    ' The GIF is drawn scaled into a new bitmap the size of picCurrCover. bmp is
                    ' then disposed, which releases the file that New Bitmap(path) keeps open.
                    picCurrCover.Load(query)
                    'convert this pic to bitmap
                    Dim bmp As Bitmap = New Bitmap(query)
                    Dim copyBMP As New Bitmap(picCurrCover.Width, picCurrCover.Height)
                    Dim g As Graphics = Graphics.FromImage(copyBMP)
                    g.DrawImage(bmp, 0, 0, copyBMP.Width, copyBMP.Height)
                    g.Dispose()
                    bmp.Dispose()

                    mycover.Image = copyBMP
                Else
                    ' Issues without a downloaded cover show the placeholder image from picNoPic.
                    picCurrCover.Image = picNoPic.Image
                    mycover.Image = picCurrCover.Image
                End If
                mycover.Width = picCurrCover.Width
                ' The extra 30 pixels leave room for the title text drawn under the image.
                mycover.Height = picCurrCover.Height + 30
                mycover.ImageAlign = ContentAlignment.TopCenter
                mycover.TextAlign = ContentAlignment.BottomCenter
                mycover.Text = whichDS.Tables(0).Rows(i).Item("title") & vbCr
                mycover.Cursor = Cursors.Hand
                ' The issue id in Tag is what the click and mouse-down handlers read.
                mycover.Tag = whichDS.Tables(0).Rows(i).Item("issueID")
                mycover.ContextMenu = myContextMenu
                'this is here so that the click event is always called, not double click
                AddHandler mycover.Click, AddressOf coverLabel_myClick
                ' MouseDown fires before the context menu opens, so CurrentIssueID and the menu
                ' items are set up for the cover the user pressed.
                AddHandler mycover.MouseDown, AddressOf coverLabel_myMouseDown
                flpCovers.Controls.Add(mycover)

                'add content to lvPdfs
                Dim newItem As ListViewItem
                newItem = New ListViewItem
                ' lvPdfs_ItemActivate reads the issue id back from this first column.
                newItem.Text = whichDS.Tables(0).Rows(i).Item("issueID") 'row number added automatically
                newItem.SubItems.Add(whichDS.Tables(0).Rows(i).Item("date"))
                newItem.SubItems.Add(whichDS.Tables(0).Rows(i).Item("title"))
                lvPdfs.Items.Add(newItem)
            End If
        Next
        'reconfigure visibility
        If MagWasVisible Then
            flpCovers.Visible = Not MagWasVisible
            pdfReader.Visible = MagWasVisible
        End If
    End Sub

    ''' <summary>
    ''' Turns the text into UTF-8 bytes, encrypts them with the default RijndaelManaged mode and
    ''' padding using myKey and myIV, and returns Base64. A 5-byte input pads to one 16-byte block
    ''' and comes out as 24 characters. Numbers such as a user id are converted to text first.
    ''' </summary>
    Private Function EncryptString(ByVal whichString As String) As String
        Try
            ErrMessage = "خطأ في تخزين الهوية"
            Dim memStr As New IO.MemoryStream()
            Dim encrypt() As Byte, Input() As Byte
            'I set this up to use string values... use .GetBytes instead here if working with byte arrays
            Input = System.Text.Encoding.UTF8.GetBytes(whichString)
            Dim encStream As New System.Security.Cryptography.CryptoStream(memStr, _
                myRijndael.CreateEncryptor(myKey, myIV), System.Security.Cryptography.CryptoStreamMode.Write)
            encStream.Write(Input, 0, Input.Length)
            encStream.FlushFinalBlock()
            encrypt = memStr.ToArray()
            memStr.Close()
            encStream.Close()
            Return Convert.ToBase64String(encrypt)
        Catch ex As Exception
            MsgBox(ErrMessage)
            Return "CryptError"
        End Try
        'do not return the input string on error for security reasons. 
        'simply return an error indication which will prevent building the query 
    End Function

    ''' <summary>
    ''' Reverses EncryptString: Base64 to bytes, decrypt, then UTF-8 text. The buffer gets
    ''' Input.Length+1 bytes, which is always larger than the unpadded plaintext. Trailing zero
    ''' bytes are removed by the Replace, so a 24-character value gives 16 bytes of ciphertext, a
    ''' 17-byte buffer, and only the real text. It returns an empty string on any failure.
    ''' </summary>
    Public Function DecryptString(ByVal whichString As String) As String
        Try
            ErrMessage = "خطأ في استخراج الهوية"
            Dim memStr As IO.MemoryStream
            Dim encStream As System.Security.Cryptography.CryptoStream
            Dim decrypt() As Byte, Input() As Byte

            Input = Convert.FromBase64String(whichString)
            ReDim decrypt(Input.Length)
            memStr = New IO.MemoryStream(Input)
            encStream = New System.Security.Cryptography.CryptoStream(memStr,
                                myRijndael.CreateDecryptor(myKey, myIV), System.Security.Cryptography.CryptoStreamMode.Read)
            encStream.Read(decrypt, 0, decrypt.Length)

            memStr.Close()
            encStream.Close()
            Return System.Text.Encoding.UTF8.GetString(decrypt).Replace(vbNullChar, String.Empty)
        Catch ex As Exception
            MsgBox(ErrMessage)
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Opens the merged PDF of an issue in the viewer. It switches the views, fetches the decrypted
    ''' password, selects English input and starts myTimer, which waits for the viewer's password
    ''' prompt and fills it in.
    ''' </summary>
    Private Sub displayMag(ByVal whichIssue As String)
        Try
            ErrMessage = "خطأ، الملف غير موجود"
            query = dataFolder & whichIssue & ".pdf"
            ' Only merged files can be opened. Part files are never shown.
            If Not My.Computer.FileSystem.FileExists(query) Then
                MsgBox(ErrMessage)
                Exit Sub
            End If

            pdfReader.Visible = True
            flpCovers.Visible = False
            lvPdfs.Visible = False
            ErrMessage = "خطأ خلال فتح الملف"
            CurrMagPassword = GetMagPassword(whichIssue)
            ' The password is typed later with SendKeys, so the keyboard layout must produce the
            ' right characters.
            InputLanguage.CurrentInputLanguage = EnglishInput
            pdfReader.LoadFile(query)
            pdfReader.Select()
            ' Started after LoadFile so the polling begins once the prompt can appear.
            myTimer.Start()
            pdfReader.setView("FitH")
            pdfReader.setLayoutMode("OneColumn")

        Catch ex As Exception
            MsgBox(ErrMessage)
        End Try
    End Sub

    ''' <summary>
    ''' Looks up the issue in dsUserMags and decrypts its stored password. It returns an empty
    ''' string if the issue is not in the cache.
    ''' </summary>
    Private Function GetMagPassword(ByVal whichIssue As String) As String
        GetMagPassword = ""
        For i = 0 To dsUserMags.Tables(0).Rows.Count - 1
            If dsUserMags.Tables(0).Rows(i).Item("issueID") = whichIssue Then
                GetMagPassword = DecryptString(dsUserMags.Tables(0).Rows(i).Item("passwrd"))
                Exit For
            End If
        Next
    End Function

    ''' <summary>
    ''' Starts at most one asynchronous part download, for the first row that is not deleted and
    ''' either still has parts missing or has no merged PDF while maxTimes is below 2. If nothing
    ''' starts, it downloads any missing cover GIFs synchronously and hides the download panel.
    ''' UserResuming only controls the "nothing new" message.
    ''' </summary>
    Private Sub KickStartDownloading(Optional ByVal UserResuming As Boolean = False)
        If custID = 0 Then Exit Sub
        ' The completion handler and the panel hiding depend on this being 0 until a download
        ' starts.
        CurrentDownloadPartNum = 0
        grpDownload.Visible = True
        Try
            Me.Show()
            query = ""
            ErrMessage = "خطأ في تنزيل الملفات"
            If myAccConn.State = ConnectionState.Closed Then
                myAccConn.Open()
            End If
            ' CurrentDownloadID is the loop counter itself, so after Exit For it still identifies
            ' the row being downloaded for the completion handler.
            For CurrentDownloadID = 0 To dsUserMags.Tables(0).Rows.Count - 1
                If Not dsUserMags.Tables(0).Rows(CurrentDownloadID).Item("attribute") = "d" Then
                    If dsUserMags.Tables(0).Rows(CurrentDownloadID).Item("partDownloaded") < dsUserMags.Tables(0).Rows(CurrentDownloadID).Item("partCount") _
                            Or (Not My.Computer.FileSystem.FileExists(dataFolder & dsUserMags.Tables(0).Rows(CurrentDownloadID).Item("issueID") & ".pdf") _
                            And dsUserMags.Tables(0).Rows(CurrentDownloadID).Item("maxTimes") < 2) Then

                        ' The next part is one past those already stored. partDownloaded 1 and
                        ' partCount 3 give the target file 40_2.pdf for issue 40.
                        CurrentDownloadPartNum = dsUserMags.Tables(0).Rows(CurrentDownloadID).Item("partDownloaded") + 1
                        issueName = dsUserMags.Tables(0).Rows(CurrentDownloadID).Item("issueID") & "_" & CurrentDownloadPartNum & ".pdf"
                        lblMagTitle.Text = dsUserMags.Tables(0).Rows(CurrentDownloadID).Item("title")
                        lblMagDate.Text = dsUserMags.Tables(0).Rows(CurrentDownloadID).Item("date")
                        lblPartNum.Text = "الجزء " & CurrentDownloadPartNum & " من " & dsUserMags.Tables(0).Rows(CurrentDownloadID).Item("partCount")
                        'get file website location from local web service (web methods in webservice are same tagged as in local WebServices)
                        query = ""
                        'got the books for this customer on program load
                        For i = 0 To hisBooks.Count - 1
                            If hisBooks(i).id = dsUserMags.Tables(0).Rows(CurrentDownloadID).Item("issueID") Then
                                'got the URL for the specific book in the user's specific data set
                                query = hisBooks(i).Url
                                Exit For
                            End If
                        Next
                        ErrMessage = "خطأ أول في مسار تنزيل الملف"

                        ' Without a URL this row is skipped and the scan goes on to the next one.
                        If Not query = "" Then
                            'download the first uncompleted part
                            NeededInternet = True
                            ' Returns at once. The part is recorded in mydownloader_Completed when
                            ' the file has arrived.
                            myDownloader.DownloadFileAsync(New Uri(query), dataFolder & issueName)
                            Exit For
                        End If
                    End If
                End If
            Next

            ' An empty query means no part download was started in the scan above.
            If query = "" Then
                'here, only when the application starts and no new downloads are needed... no need to download from server if the file exists in the data folder
                If UserResuming Then MsgBox("لا توجد ملفات جديدة للتنزيل")
                For CurrentDownloadID = 0 To dsUserMags.Tables(0).Rows.Count - 1
                    If Not dsUserMags.Tables(0).Rows(CurrentDownloadID).Item("attribute") = "d" Then
                        'download the image
                        coverPic = dsUserMags.Tables(0).Rows(CurrentDownloadID).Item("issueID") & ".gif"
                        If Not My.Computer.FileSystem.FileExists(dataFolder & coverPic) Then
                            'this is 99% for old magazines... accelerate checking if cover pics are there
                            'get cover pic's website location from local web service (web methods in webservice are same as tagged in local WebServices)
                            query = ""
                            For i = 0 To hisBooks.Count - 1
                                If hisBooks(i).id = dsUserMags.Tables(0).Rows(CurrentDownloadID).Item("issueID") Then
                                    'got the ImagePath for the specific book in the user's specific data set
                                    query = hisBooks(i).ImagePath
                                    Exit For
                                End If
                            Next
                            If Not query = "" Then
                                NeededInternet = True
                                ' Synchronous download with a 30-second timeout that overwrites
                                ' any existing file. It blocks the window until it finishes.
                                My.Computer.Network.DownloadFile(query, dataFolder & coverPic, "", "", False, 30000, True)
                            End If
                        End If
                    End If
                Next
                grpDownload.Visible = False
            End If
        Catch ex As Exception
            MsgBox(ErrMessage)
        End Try
    End Sub

    ''' <summary>
    ''' Shows WebClient's progress for the current part as a percentage.
    ''' </summary>
    Private Sub mydownloader_DownloadProgressChanged(ByVal sender As Object, ByVal e As System.Net.DownloadProgressChangedEventArgs) _
        Handles myDownloader.DownloadProgressChanged
        lblProgress.Text = e.ProgressPercentage & "%"
    End Sub

    ''' <summary>
    ''' Records a finished part, refreshes the cache, fetches the cover if it is missing, starts the
    ''' next needed part and runs the merge. A cancelled or failed download changes nothing, so the
    ''' same part is requested again next time.
    ''' </summary>
    Private Sub mydownloader_Completed(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs) Handles myDownloader.DownloadStringCompleted,
                                                                    myDownloader.DownloadFileCompleted, myDownloader.DownloadDataCompleted
        ' Clearing the flag here lets a later restart record its parts normally.
        If DownloadCanceled Or e.Cancelled Or e.Error IsNot Nothing Then
            DownloadCanceled = False
            Exit Sub
        End If

        'in mag table (prints magazine update from old webservice)
        'part downloaded++ and if part of of part = count of parts, issue done, thus set maxtimes++
        'if partdownloaded = partscount then attribute "m" else attribute "p"
        query = dsUserMags.Tables(0).Rows(CurrentDownloadID).Item("issueID")
        Do
            If myAccConn.State = ConnectionState.Closed Then
                myAccConn.Open()
            End If
            ' When the last part arrives, maxTimes goes up by one along with partDownloaded. With
            ' partCount 3 and part 3 done, the row gets partDownloaded 3 and maxTimes old+1. Part
            ' 2 of 3 only sets partDownloaded 2.
            If dsUserMags.Tables(0).Rows(CurrentDownloadID).Item("partCount") = CurrentDownloadPartNum Then
                query = "UPDATE issues SET partDownloaded = """ & CurrentDownloadPartNum & """, "
                query &= "maxTimes = """ & dsUserMags.Tables(0).Rows(CurrentDownloadID).Item("maxTimes") + 1 & """ "
            Else
                query = "UPDATE issues SET partDownloaded = """ & CurrentDownloadPartNum & """ "
            End If
            query &= "WHERE (issueID = " & dsUserMags.Tables(0).Rows(CurrentDownloadID).Item("issueID") & ")"
            Dim mystatment As New OleDb.OleDbCommand
            mystatment.Connection = myAccConn
            mystatment.CommandText = query
            j = mystatment.ExecuteNonQuery
        Loop Until j > 0 'bizare error in access database gives a write error out of the blue!

        ' Reloads before the next scan so the new counts decide which part comes next.
        FillUserMagsDataset()
        coverPic = dsUserMags.Tables(0).Rows(CurrentDownloadID).Item("issueID") & ".gif"
        If Not My.Computer.FileSystem.FileExists(dataFolder & coverPic) Then
            'get cover pic's website location from local web service (web methods in webservice are same as tagged in local WebServices)
            query = ""
            For i = 0 To hisBooks.Count - 1
                If hisBooks(i).id = dsUserMags.Tables(0).Rows(CurrentDownloadID).Item("issueID") Then
                    'got the ImagePath for the specific book in the user's specific data set
                    query = hisBooks(i).ImagePath
                    Exit For
                End If
            Next
            If Not query = "" Then
                'New downloader used instead of a backgroundworker here because of easier synchronization issues
                NeededInternet = True
                My.Computer.Network.DownloadFile(query, dataFolder & coverPic, "", "", False, 30000, True)
            End If
        End If
        'prepare for next files which need downloading
        CurrentDownloadPartNum = 0
        ' This scan only checks for parts still missing. The missing-merged-file case is handled
        ' by KickStartDownloading.
        For CurrentDownloadID = 0 To dsUserMags.Tables(0).Rows.Count - 1
            If Not dsUserMags.Tables(0).Rows(CurrentDownloadID).Item("attribute") = "d" Then
                If dsUserMags.Tables(0).Rows(CurrentDownloadID).Item("partDownloaded") < dsUserMags.Tables(0).Rows(CurrentDownloadID).Item("partCount") Then

                    CurrentDownloadPartNum = dsUserMags.Tables(0).Rows(CurrentDownloadID).Item("partDownloaded") + 1
                    issueName = dsUserMags.Tables(0).Rows(CurrentDownloadID).Item("issueID") & "_" & CurrentDownloadPartNum & ".pdf"
                    lblMagTitle.Text = dsUserMags.Tables(0).Rows(CurrentDownloadID).Item("title")
                    lblMagDate.Text = dsUserMags.Tables(0).Rows(CurrentDownloadID).Item("date")
                    lblPartNum.Text = "الجزء " & CurrentDownloadPartNum & " من " & dsUserMags.Tables(0).Rows(CurrentDownloadID).Item("partCount")

                    'get file website location from local web service (web methods in webservice are same as tagged in local WebServices)
                    query = ""
                    For i = 0 To hisBooks.Count - 1
                        If hisBooks(i).id = dsUserMags.Tables(0).Rows(CurrentDownloadID).Item("issueID") Then
                            'got the URL for the specific book in the user's specific data set
                            query = hisBooks(i).Url
                            Exit For
                        End If
                    Next

                    ErrMessage = "خطأ ثاني في مسار تنزيل الملف"
                    If Not query = "" Then
                        'download the first uncompleted part
                        NeededInternet = True
                        myDownloader.DownloadFileAsync(New Uri(query), dataFolder & issueName)
                        Exit For
                    End If
                End If
            End If
        Next

        ' No next part was found, so the download panel is hidden.
        If CurrentDownloadPartNum = 0 Then grpDownload.Visible = False
        ' Runs after every part. Only issues that are complete and not yet merged are affected.
        MergeNeedingPDFs()
    End Sub

    ''' <summary>
    ''' CancelAsync raises the completion event with Cancelled set. DownloadCanceled makes the
    ''' handler skip recording even if the event reports success.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        myDownloader.CancelAsync()
        DownloadCanceled = True
        grpDownload.Visible = False
        btnRestartDownloading.Visible = True
    End Sub

    ''' <summary>
    ''' Clears the cancel flag before scanning again, so the new download's completion is recorded.
    ''' Passing True shows a message when nothing is left to download.
    ''' </summary>
    Private Sub btnRestartDownloading_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRestartDownloading.Click
        btnRestartDownloading.Visible = False
        grpDownload.Visible = True
        DownloadCanceled = False
        KickStartDownloading(True)
    End Sub

    ''' <summary>
    ''' Tag holds the issue id that FillCoversList stored.
    ''' </summary>
    Private Sub coverLabel_myClick(ByVal sender As Object, ByVal e As System.EventArgs)
        displayMag(sender.tag)
    End Sub

    ''' <summary>
    ''' Runs for any mouse button, so the target issue is set before the context menu opens.
    ''' </summary>
    Private Sub coverLabel_myMouseDown(ByVal sender As Object, ByVal e As MouseEventArgs)
        CurrentIssueID = sender.tag
        FillContextMenu()
    End Sub

    ''' <summary>
    ''' Opens the issue whose id is in the first column of the activated row.
    ''' </summary>
    Private Sub lvPdfs_ItemActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvPdfs.ItemActivate
        If lvPdfs.SelectedIndices.Count <= 0 Then Exit Sub
        displayMag(lvPdfs.SelectedItems.Item(0).SubItems(0).Text)
    End Sub

    ''' <summary>
    ''' Fills the year combo with "all years", then the years of completed main-view issues in
    ''' descending order, then the archive entry. It then selects the entry that matches
    ''' CurrentYear. Setting SelectedIndex raises cmbYear_SelectedIndexChanged, which redraws the
    ''' covers. With issues from years Y1 &gt; Y2 the items are all, Y1, Y2, archive, and
    ''' CurrentYear Y2 selects index 2.
    ''' </summary>
    Private Sub FillComboYears()
        Dim adapter As New OleDb.OleDbDataAdapter
        Dim ds As New DataSet
        Dim selected As Boolean = False
        Try
            ErrMessage = "خطأ في ترتيب السنوات"
            cmbYear.Items.Clear()
            cmbYear.Items.Add("كل السنوات")
            If myAccConn.State = ConnectionState.Closed Then
                myAccConn.Open()
            End If
            query = "SELECT DISTINCT Year([date]) AS myYear FROM issues WHERE (userI = """ & custID &
                    """) AND ((attribute=""m"") AND ([partDownloaded]>=[partCount])) ORDER BY Year([date]) DESC"
            adapter.SelectCommand = New OleDb.OleDbCommand(query, myAccConn)
            adapter.Fill(ds)
            For i = 0 To ds.Tables(0).Rows.Count - 1
                cmbYear.Items.Add(ds.Tables(0).Rows(i).Item("myYear"))
            Next
            cmbYear.Items.Add("أرشيف")
            If CurrentYear = 0 Then
                cmbYear.SelectedIndex = 0
            ElseIf CurrentYear = -1 Then
                cmbYear.SelectedIndex = cmbYear.Items.Count - 1
            Else
                ' Only the real year entries are compared. If CurrentYear matches none, no entry
                ' is selected.
                For i = 1 To cmbYear.Items.Count - 2
                    If CurrentYear = cmbYear.Items(i) Then
                        cmbYear.SelectedIndex = i
                        Exit For
                    End If
                Next
            End If
            myAccConn.Close()
        Catch ex As Exception
            MsgBox(ErrMessage)
        End Try
    End Sub


    ''' <summary>
    ''' Shows the cover view. The images in the MouseDown and MouseUp handlers below give the
    ''' picture buttons a pressed look.
    ''' </summary>
    Private Sub picCovers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picCovers.Click
        pdfReader.Visible = False
        lvPdfs.Visible = False
        flpCovers.Visible = True
    End Sub

    Private Sub picCovers_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picCovers.MouseDown
        picCovers.Image = picCoversDown.Image
    End Sub

    Private Sub picCovers_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picCovers.MouseUp
        picCovers.Image = picCoversUp.Image
    End Sub

    ''' <summary>
    ''' Shows the list view in place of the covers and the viewer.
    ''' </summary>
    Private Sub picList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picList.Click
        pdfReader.Visible = False
        flpCovers.Visible = False
        lvPdfs.Visible = True
    End Sub

    Private Sub picList_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picList.MouseDown
        picList.Image = picListDown.Image
    End Sub

    Private Sub picList_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picList.MouseUp
        picList.Image = picListUp.Image
    End Sub

    ''' <summary>
    ''' Goes back to the open issue. This button only appears after myTimer_Tick has filled in a
    ''' password.
    ''' </summary>
    Private Sub btnBack2Mag_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack2Mag.Click
        pdfReader.Visible = True
        flpCovers.Visible = False
        lvPdfs.Visible = False
    End Sub

    ''' <summary>
    ''' Sets attribute a, which takes the issue out of the main views and into the archive view.
    ''' FillComboYears then rebuilds the years, and its selection change redraws the covers.
    ''' </summary>
    Private Sub mnuMove2Archive_Click(ByVal sender As Object, ByVal e As EventArgs)
        Try
            ErrMessage = "خطأ في الأرشفة"
            flpCovers.Visible = True
            If MsgBox("هل تريد بالتأكيد نقل هذا الملف إلى الأرشيف؟", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
            If myAccConn.State = ConnectionState.Closed Then myAccConn.Open()
            query = "UPDATE issues SET attribute = ""a"" WHERE (issueID = " & CurrentIssueID & ")"
            Dim myUpdateStatement As New OleDb.OleDbCommand
            myUpdateStatement.Connection = myAccConn
            myUpdateStatement.CommandText = query
            j = myUpdateStatement.ExecuteNonQuery
            FillComboYears() 'resorting into years also refreshes automatically
        Catch ex As Exception
            MsgBox(ErrMessage)
        End Try
    End Sub

    ''' <summary>
    ''' Sets attribute m again, which brings the issue back into its year in the main views.
    ''' </summary>
    Private Sub mnuRestore_Click(ByVal sender As Object, ByVal e As EventArgs)
        Try
            ErrMessage = "خطأ في الاستعادة"
            flpCovers.Visible = True
            If MsgBox("هل تريد بالتأكيد استعادة هذا الملف من الأرشيف؟", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
            If myAccConn.State = ConnectionState.Closed Then myAccConn.Open()
            query = "UPDATE issues SET attribute = ""m"" WHERE (issueID = " & CurrentIssueID & ")"
            Dim myUpdateStatement As New OleDb.OleDbCommand
            myUpdateStatement.Connection = myAccConn
            myUpdateStatement.CommandText = query
            j = myUpdateStatement.ExecuteNonQuery
            FillComboYears() 'resorting into years also refreshes automatically
        Catch ex As Exception
            MsgBox(ErrMessage)
        End Try
    End Sub

    ''' <summary>
    ''' Sets attribute d, which hides the issue and also stops it being downloaded again or reset by
    ''' FillTables. The row itself stays, so FillTables does not insert it again. It then deletes
    ''' the merged PDF, the part files 1 to partDownloaded and the cover. File.Delete does nothing
    ''' when a file is already gone.
    ''' </summary>
    Private Sub mnuDelete_Click(ByVal sender As Object, ByVal e As EventArgs)
        Try
            ErrMessage = "خطأ في الحذف"
            flpCovers.Visible = True
            If MsgBox("هل تريد بالتأكيد حذف هذا الملف؟", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
            If myAccConn.State = ConnectionState.Closed Then myAccConn.Open()
            query = "UPDATE issues SET attribute = ""d"" WHERE (issueID = " & CurrentIssueID & ")"
            Dim myUpdateStatement As New OleDb.OleDbCommand
            myUpdateStatement.Connection = myAccConn
            myUpdateStatement.CommandText = query
            j = myUpdateStatement.ExecuteNonQuery
            FillComboYears() 'resorting into years also refreshes automatically
            'now delete the local files
            System.IO.File.Delete(dataFolder & CurrentIssueID & ".pdf")
            For i = 0 To dsUserMags.Tables(0).Rows.Count - 1
                If dsUserMags.Tables(0).Rows(i).Item("issueID") = CurrentIssueID Then
                    For j = 1 To dsUserMags.Tables(0).Rows(i).Item("partDownloaded")
                        System.IO.File.Delete(dataFolder & CurrentIssueID & "_" & j & ".pdf")
                    Next
                    System.IO.File.Delete(dataFolder & CurrentIssueID & ".gif")
                    Exit For
                End If
            Next
        Catch ex As Exception
            MsgBox(ErrMessage)
        End Try
    End Sub

    ''' <summary>
    ''' Maps the combo index to CurrentYear: 0 is all years, the last entry is the archive, and
    ''' anything else is the year shown. Then it redraws the display.
    ''' </summary>
    Private Sub cmbYear_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbYear.SelectedIndexChanged
        Dim adapter As New OleDb.OleDbDataAdapter
        Dim ds As New DataSet
        Try
            ErrMessage = "خطأ في استخراج السنة"
            Select Case cmbYear.SelectedIndex
                Case 0
                    CurrentYear = 0
                Case cmbYear.Items.Count - 1
                    CurrentYear = -1
                Case Else
                    CurrentYear = cmbYear.Items(cmbYear.SelectedIndex)
            End Select
            RefreshDisplay()
        Catch ex As Exception
            MsgBox(ErrMessage)
        End Try
    End Sub

    Private Sub lblMonth_myMouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)
        'not used in this version
    End Sub

    Private Sub lblMonth_myMouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        'not used in this version
    End Sub

    Private Sub lblMonth_myClick(ByVal sender As Object, ByVal e As System.EventArgs)
        'not used in this version
    End Sub

    ''' <summary>
    ''' Builds the display SELECT: the customer's rows with attribute a in the archive view or m
    ''' otherwise, optionally one year, and, when hisBooks exists, only the ids it lists. With
    ''' CurrentYear 0 and two books it ends with AND ((issueID=?)OR (issueID=?)) ORDER BY date.
    ''' RefreshDisplay must bind the parameters in the same order.
    ''' </summary>
    Private Sub GenerateQuery()
        query = "SELECT * FROM issues WHERE (userI = """ & custID & """) AND (attribute = " & IIf(CurrentYear = -1, """a""", """m""") & ") "
        If CurrentYear > 0 Then query &= "AND (Year([date]) = ?) "
        If Not hisBooks Is Nothing Then
            query &= "AND ("
            For i = 0 To hisBooks.Count - 1
                If i > 0 Then
                    query &= "OR "
                End If
                query &= "(issueID=?)"
            Next
            query &= ") "
        End If
        query &= "ORDER BY date"
    End Sub

    ''' <summary>
    ''' The same MenuItem objects are reused. Clear detaches them before the right set is added
    ''' again: restore in the archive view, archive elsewhere, and delete always.
    ''' </summary>
    Private Sub FillContextMenu()
        myContextMenu.MenuItems.Clear()
        If CurrentYear = -1 Then
            myContextMenu.MenuItems.Add(mnuRestore)
        Else
            myContextMenu.MenuItems.Add(mnuMove2Archive)
        End If
        myContextMenu.MenuItems.Add(mnuDelete)
    End Sub

    ''' <summary>
    ''' Runs GenerateQuery, binds the year parameter first and then one issue id per hisBooks entry
    ''' in placeholder order, and passes the rows to FillCoversList. It has no Try, so its
    ''' exceptions reach the caller.
    ''' </summary>
    Private Sub RefreshDisplay()
        Dim adapter As New OleDb.OleDbDataAdapter
        Dim ds As New DataSet
        FillContextMenu()
        If myAccConn.State = ConnectionState.Closed Then
            myAccConn.Open()
        End If
        GenerateQuery()
        Dim myCommand As New OleDb.OleDbCommand(query, myAccConn)
        If CurrentYear > 0 Then myCommand.Parameters.AddWithValue("@year", CurrentYear)
        If Not hisBooks Is Nothing Then
            For i = 0 To hisBooks.Count - 1
                myCommand.Parameters.AddWithValue("@issueID" & i, hisBooks(i).id)
            Next
        End If
        adapter.SelectCommand = myCommand
        adapter.Fill(ds)
        FillCoversList(ds)
    End Sub

#End Region

#Region "PDF Merge Code"

    ''' <summary>
    ''' Finds every issue whose parts are all downloaded but which has no merged PDF yet. Two or
    ''' more part files are merged into a temporary file and then encrypted with the issue's
    ''' password into id.pdf; the parts are deleted only if that succeeds. A single part is just
    ''' renamed. The temporary file is removed at the end.
    ''' </summary>
    Private Sub MergeNeedingPDFs()
        Dim TempStorageFile As String = My.Computer.FileSystem.GetTempFileName
        Dim maximumParts, downloadedFiles As Integer
        downloadedFiles = 0
        maximumParts = 0
        Try
            ErrMessage = "خطأ في البحث عن التكوين"
            For i = 0 To dsUserMags.Tables(0).Rows.Count - 1
                query = dataFolder & dsUserMags.Tables(0).Rows(i).Item("issueID") & ".pdf"
                If dsUserMags.Tables(0).Rows(i).Item("partDownloaded") >= dsUserMags.Tables(0).Rows(i).Item("partCount") _
                        And Not My.Computer.FileSystem.FileExists(query) Then
                    downloadedFiles = 0
                    maximumParts = 0
                    'find out how many parts exist and build an array of strings
                    For j = 1 To dsUserMags.Tables(0).Rows(i).Item("partDownloaded")
                        query = dataFolder & dsUserMags.Tables(0).Rows(i).Item("issueID") & "_" & j & ".pdf"
                        If My.Computer.FileSystem.FileExists(query) Then
                            downloadedFiles += 1
                        End If
                    Next
                    If downloadedFiles > 0 Then
                        ' The array has one slot for each existing part. The second pass fills it
                        ' in part order, with maximumParts as the next free index.
                        Dim fileNames(downloadedFiles - 1) As String
                        Dim myPassword As String = GetMagPassword(dsUserMags.Tables(0).Rows(i).Item("issueID"))
                        For j = 1 To dsUserMags.Tables(0).Rows(i).Item("partDownloaded")
                            query = dataFolder & dsUserMags.Tables(0).Rows(i).Item("issueID") & "_" & j & ".pdf"
                            If My.Computer.FileSystem.FileExists(query) Then
                                fileNames(maximumParts) = query
                                maximumParts += 1
                            End If
                        Next

                        If downloadedFiles > 1 Then
                            'merge only if there are 2 or more files
                            MergePdfFilesWithBookmarks(fileNames, TempStorageFile, myPassword)
                            ' SetSecurityPasswords deletes the temporary file in its Finally
                            ' block, so the next issue can reuse the same temporary path.
                            If SetSecurityPasswords(TempStorageFile, dataFolder & _
                                                dsUserMags.Tables(0).Rows(i).Item("issueID") & ".pdf", myPassword, myPassword) Then
                                'renaming was carried out inside the function for safety: only atmost one file is lost
                                'now delete the temporary part pdf files
                                For j = 1 To dsUserMags.Tables(0).Rows(i).Item("partDownloaded")
                                    query = dataFolder & dsUserMags.Tables(0).Rows(i).Item("issueID") & "_" & j & ".pdf"
                                    If My.Computer.FileSystem.FileExists(query) Then
                                        My.Computer.FileSystem.DeleteFile(query)
                                    End If
                                Next
                            End If
                        Else
                            'only one part: simply rename the file so that the temporary file name becomes the final full magazine PDF file
                            My.Computer.FileSystem.RenameFile(dataFolder & dsUserMags.Tables(0).Rows(i).Item("issueID") & "_1.pdf", dsUserMags.Tables(0).Rows(i).Item("issueID") & ".pdf")
                        End If 'downloadedFiles > 1
                        ' Rebuilds the years, which also redraws the covers, so the newly merged
                        ' issue shows up.
                        FillComboYears()
                    End If 'downloadedFiles > 0
                End If
            Next i
        Catch ex As Exception
            MsgBox(ErrMessage)
        End Try
        If My.Computer.FileSystem.FileExists(TempStorageFile) Then My.Computer.FileSystem.DeleteFile(TempStorageFile)
    End Sub

    ''' <summary>
    ''' Opens each source PDF with the issue password and copies all its pages, in order, into one
    ''' output file. Each file's bookmarks are shifted by the pages that come before it. With files
    ''' of 10 and 8 pages, the second file's page 1 bookmark points to 11, and the offset ends at
    ''' 18.
    ''' </summary>
    Private Sub MergePdfFilesWithBookmarks(ByVal sourcePdfs As String(), ByVal outputPdf As String, ByVal whichPassword As String)
        Dim pdfReader As iTextSharp.text.pdf.PdfReader = Nothing
        Dim pdfDoc As iTextSharp.text.Document = Nothing
        Dim importedPage As iTextSharp.text.pdf.PdfImportedPage = Nothing
        Dim pdfCopy As iTextSharp.text.pdf.PdfCopy = Nothing
        Dim outStream As IO.FileStream = Nothing
        Dim intNumberOfPages As Integer = 0

        Dim intPageOffset As Integer = 0
        Dim listDictTitles As New List(Of System.util.INullValueDictionary(Of String, Object))
        Dim page As Integer = 0
        Dim arrBookmarks As IList(Of System.util.INullValueDictionary(Of String, Object)) = Nothing
        ' ASCII encoding turns any non-ASCII character of the password into '?'.
        Dim bytePassword = System.Text.Encoding.ASCII.GetBytes(whichPassword)

        If sourcePdfs.Length > 1 Then
            Try
                ErrMessage = "خطأ في التجهيز لضبط التكوين"
                'This pdf merge routine supports the more general retainment of past bookmarks but is 
                'expected to aid in some reshuffling of bookmarks to reposition the major articles to their right position regardless of pages actually occupied in the printed magazine
                For i As Integer = 0 To sourcePdfs.GetUpperBound(0)
                    'Create pdf reader object
                    pdfReader = New iTextSharp.text.pdf.PdfReader(sourcePdfs(i), bytePassword)
                    ' Resolves named destinations so bookmarks keep working after the pages are
                    ' copied.
                    pdfReader.ConsolidateNamedDestinations()
                    intNumberOfPages = pdfReader.NumberOfPages
                    'Get PDF bookmarks
                    arrBookmarks = iTextSharp.text.pdf.SimpleBookmark.GetBookmark(pdfReader)
                    If i = 0 Then
                        'If it is the first merged PDF, Initialize document, PdfWriter and PdfReader
                        pdfDoc = New iTextSharp.text.Document(pdfReader.GetPageSizeWithRotation(1))
                        outStream = New IO.FileStream(outputPdf, IO.FileMode.Create)
                        pdfCopy = New iTextSharp.text.pdf.PdfCopy(pdfDoc, outStream)
                        pdfDoc.Open()
                        intPageOffset = intNumberOfPages
                    Else
                        'If it is not the first merged PDF, Shift PDF bookmarks by pageOffset
                        If Not arrBookmarks Is Nothing Then
                            iTextSharp.text.pdf.SimpleBookmark.ShiftPageNumbers(arrBookmarks, intPageOffset, Nothing)
                        End If
                        intPageOffset += intNumberOfPages
                    End If

                    'In either case, update the bookmarks
                    If Not arrBookmarks Is Nothing Then listDictTitles.AddRange(arrBookmarks)

                    'update PDF pages
                    For intPage As Integer = 1 To intNumberOfPages
                        importedPage = pdfCopy.GetImportedPage(pdfReader, intPage)
                        pdfCopy.AddPage(importedPage)
                    Next intPage
                    pdfReader.Close()
                Next i
                'Write bookmarks to PDF
                pdfCopy.Outlines = listDictTitles

                'Clean up
                pdfDoc.Close()
            Catch exx As Exception
                ' On error, closes whatever is still open so the files are not left locked.
                If pdfReader IsNot Nothing Then pdfReader.Close()
                If outStream IsNot Nothing Then outStream.Close()
                MsgBox(ErrMessage)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Writes an encrypted copy of sourcePdf to outputPdf with the given user and owner passwords,
    ''' allowing degraded printing and copying, with the strength flag set. It returns True on
    ''' success. On failure it closes and deletes the partial output and returns False, so the parts
    ''' stay on disk for a later merge. The source is deleted in every case.
    ''' </summary>
    Private Function SetSecurityPasswords(ByVal sourcePdf As String, ByVal outputPdf As String, ByVal userPassword As String, ByVal ownerPassword As String) As Boolean
        'Set a User Password and an Owner Password
        Dim outFileStream As System.IO.FileStream = Nothing
        Dim reader As iTextSharp.text.pdf.PdfReader = Nothing
        Try
            ErrMessage = "خطأ في ضبط التكوين"
            outFileStream = New System.IO.FileStream(outputPdf, IO.FileMode.Create)
            reader = New iTextSharp.text.pdf.PdfReader(sourcePdf)
            Dim bytePassword = System.Text.Encoding.ASCII.GetBytes(userPassword)
            Dim byteOwnerPassword = System.Text.Encoding.ASCII.GetBytes(ownerPassword)
            iTextSharp.text.pdf.PdfEncryptor.Encrypt(reader, outFileStream, bytePassword, byteOwnerPassword,
                iTextSharp.text.pdf.PdfWriter.ALLOW_DEGRADED_PRINTING Or iTextSharp.text.pdf.PdfWriter.ALLOW_COPY, True)
            reader.Close()
            Return True
        Catch ex As Exception
            If reader IsNot Nothing Then reader.Close()
            If outFileStream IsNot Nothing Then
                'no final file is left behind, so that the parts are merged again
                outFileStream.Close()
                My.Computer.FileSystem.DeleteFile(outputPdf)
            End If
            MsgBox(ErrMessage)
            Return False
        Finally
            ' The source is the temporary merged file, so it is removed whether or not encryption
            ' succeeded.
            If My.Computer.FileSystem.FileExists(sourcePdf) Then My.Computer.FileSystem.DeleteFile(sourcePdf)
        End Try
    End Function

#End Region

#Region "Password to Magazine Passing"
    'It's a hack to pass the command line password to the PDFReader form without scripting

    Private Sub myTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles myTimer.Tick
        ' Polls the focused window until its title is exactly "Password". It then types the issue
        ' password and Enter, stops, and applies the view settings again. Until such a window
        ' appears, the timer keeps running.
        th = GetForegroundWindow()
        GetWindowText(th, title, title.Capacity)
        If title.ToString = "Password" Then
            InputLanguage.CurrentInputLanguage = EnglishInput
            ' SendKeys sends to whichever window has focus, which at this point is the prompt
            ' found above.
            System.Windows.Forms.SendKeys.Send(CurrMagPassword & "{ENTER}")
            myTimer.Stop()
            'display as configured
            pdfReader.setView("FitH")
            pdfReader.setLayoutMode("OneColumn")
            pdfReader.gotoFirstPage()

            btnBack2Mag.Visible = True
        End If
    End Sub

#End Region

#Region "Logout Timer"

    ''' <summary>
    ''' Each tick logs out, so the timer's interval is how long a session can last.
    ''' </summary>
    Private Sub myLogoutTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles myLogoutTimer.Tick
        btnLogout.PerformClick()
    End Sub

    ''' <summary>
    ''' Stops any download, signs out when the session used the network, and ends the process. End
    ''' stops everything without raising FormClosing, so this method does its own sign-out and
    ''' SaveCurrents does not run here.
    ''' </summary>
    Private Sub btnLogout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLogout.Click
        'cancel downloading if any might still be going on
        btnCancel.PerformClick()
        'closing called when no internet, no sync needed
        If NeededInternet Or Not OfflineUser Then
            Do
                Try
                    i = 0
                    i = MyService.signoutbytype(custID, GetMAC(), "DALRARIX")
                Catch ex As Exception
                End Try
                ' A thrown call leaves i at 0, which shows the retry prompt. Cancel ends the
                ' program without signing out.
                If i <> 1 AndAlso MsgBox("حصل خطأ غير متوقع في الإنهاء. يجب أن تكون متصلاً بالانترنت." & vbCr & "سنعاود المحاولة مرة أخرى", MsgBoxStyle.RetryCancel) = MsgBoxResult.Cancel Then Exit Do
            Loop Until i = 1
        End If
        End
    End Sub

#End Region

End Class
