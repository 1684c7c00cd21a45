''' <summary>
''' Drives Form1 after a new-version reader (userid 101) has chosen and downloaded books 2, 3 and 5.
''' It checks which covers and list rows show, how a cover or list row opens its PDF with its
''' password, and what the cover menu's archive, delete and restore do to the library. It also
''' checks how closing signs out and saves the year, and two private helpers reached by reflection.
''' Each test begins with Fresh, so the library and service start as shipped.
''' </summary>
<Collection("Program")>
Public Class BrowseTests
    <Fact>
    Public Sub CoversAndListShowOnlyCompleteBooksThatAreNotArchived()
        Fresh()
        SignInNewReader()
        Assert.Equal({"كل السنوات", "2024", "2023", "أرشيف"}, Main.cmbYear.Items.Cast(Of Object)().Select(Function(y) CStr(y)))
        ' The third year entry, 2023, holds only book 2 of the three.
        Main.cmbYear.SelectedIndex = 2
        Assert.Equal({2}, Covers())
        Execute("UPDATE issues SET attribute = 'a' WHERE issueID = 2")
        Execute("UPDATE issues SET partDownloaded = 0 WHERE issueID = 5")
        ' The restart skips Fresh, so the library and files stay and only the two changed rows
        ' differ: book 2 is now archived ('a') and book 5 is marked partly downloaded, and both
        ' drop out, leaving 3.
        NewForms()
        SignIn("new@example.com", "secret")
        Start()
        Assert.Equal({3}, Covers())
        Assert.Equal({"3"}, Main.lvPdfs.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text))
        Raise(Main.picList, "OnClick", EventArgs.Empty)
        Assert.True(Main.lvPdfs.Visible)
        Assert.False(Main.flpCovers.Visible)
        Raise(Main.picCovers, "OnClick", EventArgs.Empty)
        Assert.True(Main.flpCovers.Visible)
        Assert.False(Main.lvPdfs.Visible)
    End Sub

    <Fact>
    Public Sub ABookOpensFromItsCoverOrItsListItemWithItsPassword()
        Fresh()
        SignInNewReader()
        Raise(Cover(3), "OnClick", EventArgs.Empty)
        ' The viewer stub puts the loaded file's name in Text, which is how the test sees which
        ' PDF opened.
        Assert.Equal(DataFolder & "3.pdf", Main.pdfReader.Text)
        Assert.Equal("pw3", Main.CurrMagPassword)
        Assert.True(Main.pdfReader.Visible)
        Assert.False(Main.flpCovers.Visible)
        ' Counting two ticks after opening shows the timer keeps running while a book is open.
        Dim ticks As Integer = 0
        AddHandler Main.myTimer.Tick, Sub() ticks += 1
        WaitFor(Function() ticks >= 2)
        Assert.True(Main.myTimer.Enabled)
        Raise(Main.picList, "OnClick", EventArgs.Empty)
        Main.lvPdfs.Items.Cast(Of ListViewItem)().Single(Function(i) i.Text = "5").Selected = True
        Raise(Main.lvPdfs, "OnItemActivate", EventArgs.Empty)
        Assert.Equal(DataFolder & "5.pdf", Main.pdfReader.Text)
        Assert.Equal("pw5", Main.CurrMagPassword)
    End Sub

    <Fact>
    Public Sub ACoverMenuArchivesAndDeletesTheRightClickedBook()
        Fresh()
        SignInNewReader()
        Run(Sub()
                ' The right-button mouse down comes first so the menu acts on this cover; item 0
                ' archives here, item 1 deletes.
                Raise(Cover(2), "OnMouseDown", New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0))
                Cover(2).ContextMenu.MenuItems(0).PerformClick()
            End Sub)
        Assert.Equal("a", Issue(2)("attribute"))
        Assert.Equal({3, 5}, Covers())
        Run(Sub()
                Raise(Cover(5), "OnMouseDown", New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0))
                Cover(5).ContextMenu.MenuItems(1).PerformClick()
            End Sub)
        Assert.Equal("d", Issue(5)("attribute"))
        Assert.Equal("a", Issue(2)("attribute"))
        ' Deleting marks the row 'd' and removes that book's PDF and cover files only.
        Assert.False(IO.File.Exists(DataFolder & "5.pdf"))
        Assert.False(IO.File.Exists(DataFolder & "5.gif"))
        Assert.True(IO.File.Exists(DataFolder & "2.pdf"))
        ' The last year entry is the archive, where book 2 shows; there item 0 restores it to 'm'
        ' and the view empties.
        Main.cmbYear.SelectedIndex = Main.cmbYear.Items.Count - 1
        Assert.Equal({2}, Covers())
        Run(Sub()
                Raise(Cover(2), "OnMouseDown", New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0))
                Cover(2).ContextMenu.MenuItems(0).PerformClick()
            End Sub)
        Assert.Equal("m", Issue(2)("attribute"))
        Assert.Empty(Covers())
        Assert.Equal({"هل تريد بالتأكيد نقل هذا الملف إلى الأرشيف؟", "هل تريد بالتأكيد حذف هذا الملف؟", "هل تريد بالتأكيد استعادة هذا الملف من الأرشيف؟"}, Messages)
    End Sub

    <Fact>
    Public Sub ClosingSignsOutAndTheYearComesBackAtTheNextStart()
        Fresh()
        SignInNewReader()
        Main.cmbYear.SelectedIndex = 1
        Main.Close()
        WaitFor(Function() ServiceLog.Any(Function(l) l.StartsWith("signoutbytype: userid=101")))
        Assert.Equal(2024L, CLng(Rows("SELECT CurrentYear FROM currents WHERE ID = 1")(0)(0)))
        NewForms()
        SignIn("new@example.com", "secret")
        Start()
        ' Closing with the service out of reach: the user cancels the sign-out, which the service, back by then, would take.
        Dim service As EmagazineService.ServiceSoapClient = Main.MyService
        Main.MyService = New EmagazineService.ServiceSoapClient("ServiceSoap", "http://localhost:1/")
        Answer = Function()
                     Main.MyService = service
                     Return DialogResult.Cancel
                 End Function
        Run(Sub() Main.Close())
        Assert.Equal({"حصل خطأ غير متوقع 2 في الإنهاء. سنعاود المحاولة مرة أخرى"}, Messages)
        ' Only the first close's sign-out is logged: after Cancel no second one reaches the
        ' service, though it is back by then.
        Assert.Equal(1, ServiceLog.Where(Function(l) l.StartsWith("signoutbytype")).Count())
        Assert.Equal(2024L, CLng(Rows("SELECT CurrentYear FROM currents WHERE ID = 1")(0)(0)))
    End Sub

    <Fact>
    Public Sub QueryForTheDisplayFiltersOnTheServiceBooksWhenThereAreAny()
        Fresh()
        Dim generate As Reflection.MethodInfo = GetType(Form1).GetMethod("GenerateQuery", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        generate.Invoke(Main, Nothing)
        ' Before sign-in the user is 0 and no issue filter is added; 'm' is the attribute a
        ' restored book gets.
        Assert.Equal("SELECT * FROM issues WHERE (userI = ""0"") AND (attribute = ""m"") ORDER BY date", Main.query)
        SignInNewReader()
        generate.Invoke(Main, Nothing)
        ' After sign-in there is one issueID=? term per book the service lists for user 101:
        ' three, for books 2, 3 and 5.
        Assert.Equal("SELECT * FROM issues WHERE (userI = ""101"") AND (attribute = ""m"") AND ((issueID=?)OR (issueID=?)OR (issueID=?)) ORDER BY date", Main.query)
    End Sub

    <Fact>
    Public Sub EncryptedTextComesBackAndBadTextIsRefused()
        Fresh()
        Dim encrypted As String = CStr(GetType(Form1).GetMethod("EncryptString", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Main, {"pw3"}))
        Assert.NotEqual("pw3", encrypted)
        Assert.Equal("pw3", Main.DecryptString(encrypted))
        Dim decrypted As String = Nothing
        ' Run keeps the script going so the error box is answered; bad Base64 yields an empty
        ' string.
        Run(Sub() decrypted = Main.DecryptString("not base64!"))
        Assert.Equal("", decrypted)
        Assert.Equal({"خطأ في استخراج الهوية"}, Messages)
    End Sub
End Class
