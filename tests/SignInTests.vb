''' <summary>
''' Checks sign-in: a new reader choosing offline mode, refused credentials, and an online reader
''' signing in a second time.
''' </summary>
<Collection("Program")>
Public Class SignInTests
    <Fact>
    Public Sub NewReaderChoosesOfflineAndLandsInTheLibrary()
        Fresh()
        ChooseNewReaderBooks(offline:=True)
        Start()
        Assert.Equal(101, Main.custID)
        Dim user As Data.DataRow = Rows("SELECT * FROM users").Cast(Of Data.DataRow)().Single()
        Assert.Equal("new@example.com", user("userEmail"))
        Assert.True(CBool(user("userOffline")))
        ' userI is stored encrypted, so the raw column differs from 101 but decrypts to it.
        Assert.NotEqual("101", user("userI"))
        Assert.Equal("101", Main.DecryptString(user("userI")))
        ' Choosing offline is sent to the service as connectiontype=0.
        Assert.Contains("update_connectiontype: connectiontype=0; userid=101", ServiceLog)
    End Sub

    <Fact>
    Public Sub WrongPasswordAndUnknownEmailAreRefusedWithNoRow()
        Fresh()
        SignIn("new@example.com", "wrong")
        ChooseMode(False)
        SignIn("nobody@example.com", "secret")
        ChooseMode(False)
        ' The login form is closed after the two refused attempts so that Start can finish.
        [When](Of frmLogin)(Sub(f) f.Close())
        Start()
        Assert.Equal({"incorrect password" & vbCr & "كلمة المرور غير صحيحة", "user does not exist" & vbCr & "اسم المستخدم غير موجود"}, Messages)
        Assert.Equal(0, Rows("SELECT * FROM users").Count)
        Assert.Equal(0, Main.custID)
    End Sub

    <Fact>
    Public Sub OnlineReaderSignsInAgainThroughTheService()
        Fresh()
        SignInNewReader()
        NewForms()
        SignIn("new@example.com", "secret")
        Start()
        Assert.Equal(101, Main.custID)
        Assert.Equal("2", Main.lblLoginCount.Text)
        Assert.Equal(2, ServiceLog.Where(Function(l) l.StartsWith("loginICDLnew: username=new@example.com")).Count())
        ' Only the first, online sign-in sends a connection type; signing in again adds no further
        ' entry.
        Assert.Equal({"update_connectiontype: connectiontype=1; userid=101"}, ServiceLog.Where(Function(l) l.StartsWith("update_connectiontype")))
        Assert.Equal(1, Rows("SELECT * FROM users").Count)
    End Sub
End Class
