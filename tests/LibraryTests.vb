''' <summary>
''' Checks the library flow end to end: syncing the reader's books from the service into the issues
''' table, downloading parts and covers, cancelling and restarting, merging parts into one
''' password-protected PDF, re-downloading a deleted book, and the check for whether internet is
''' still needed. Each test starts from Fresh() and mostly goes through SignInNewReader(). The tests
''' then inspect the database, the data folder, the service log and the main form's controls.
''' </summary>
<Collection("Program")>
Public Class LibraryTests
    <Fact>
    Public Sub SyncInsertsTheServiceBooksAndUpdatesAChangedPartCount()
        Fresh()
        SignInNewReader()
        Dim issues As Data.DataRow() = Rows("SELECT * FROM issues ORDER BY issueID").Cast(Of Data.DataRow)().ToArray()
        ' The new reader's synced issues are expected to be 2, 3 and 5, all for user 101 with
        ' attribute "m".
        Assert.Equal({2L, 3L, 5L}, issues.Select(Function(r) CLng(r("issueID"))))
        Assert.All(issues, Sub(r) Assert.Equal("101", r("userI")))
        Assert.All(issues, Sub(r) Assert.Equal("m", r("attribute")))
        Assert.Equal({"First book", "كتاب ثان", "كتاب اختياري"}, issues.Select(Function(r) CStr(r("title"))))
        Assert.Equal({1L, 2L, 1L}, issues.Select(Function(r) CLng(r("partCount"))))
        Assert.Equal(New Date(2024, 6, 1), CDate(issues(1)("date")))
        ' The book password is kept encrypted in the row, so it is decrypted before it is
        ' compared.
        Assert.Equal("pw3", Main.DecryptString(issues(1)("passwrd")))
        ' Raising partCount locally to 5 and signing in again checks that the sync writes the
        ' service's count of 2 back over a changed value.
        Execute("UPDATE issues SET partCount = 5 WHERE issueID = 3")
        NewForms()
        SignIn("new@example.com", "secret")
        Start()
        Assert.Equal(2L, CLng(Issue(3)("partCount")))
    End Sub

    <Fact>
    Public Sub NoRecordFoundLeavesTheLibraryEmpty()
        Fresh()
        ' An empty book selection for user 101 makes the service report no record for that reader.
        Main.MyService.savechosenbooks(101, "")
        SignIn("new@example.com", "secret")
        ChooseMode(False)
        Start()
        Assert.Contains("getbookspdf: userid=101", ServiceLog)
        Assert.Equal(0, Rows("SELECT * FROM issues").Count)
        ' With nothing to fetch, the download group stays hidden and no cover files are written.
        Assert.False(Main.grpDownload.Visible)
        Assert.Empty(Covers())
    End Sub

    <Fact>
    Public Sub DownloadFetchesPartsAndCoversAndRecordsThem()
        Fresh()
        SignInNewReader()
        For Each row As Data.DataRow In Rows("SELECT * FROM issues")
            Assert.Equal(row("partCount"), row("partDownloaded"))
            Assert.Equal(1L, CLng(row("maxTimes")))
            Assert.True(IO.File.Exists(DataFolder & CStr(row("issueID")) & ".gif"))
        Next
        ' GetFiles gives no guaranteed order, so the names are sorted before they are compared.
        Assert.Equal({"2.pdf", "3.pdf", "5.pdf"}, IO.Directory.GetFiles(DataFolder, "*.pdf").Select(Function(f) IO.Path.GetFileName(f)).OrderBy(Function(f) f))
    End Sub

    <Fact>
    Public Sub CancelStopsTheDownloadAndRestartFinishesIt()
        Fresh()
        ChooseNewReaderBooks()
        Run(Sub()
                Main.Show()
                ' Cancel is clicked straight after the form is shown, before any part can be
                ' recorded.
                Main.btnCancel.PerformClick()
            End Sub)
        Assert.False(Main.grpDownload.Visible)
        Assert.True(Main.btnRestartDownloading.Visible)
        ' The sleep and DoEvents give pending background work a chance to run before the check
        ' that nothing was written.
        Threading.Thread.Sleep(500)
        Application.DoEvents()
        Assert.Equal(0L, CLng(Issue(2)("partDownloaded")))
        ' While the service is stopped, a restart must still leave partDownloaded at 0.
        StopService()
        Run(Sub() Main.btnRestartDownloading.PerformClick())
        Threading.Thread.Sleep(500)
        Application.DoEvents()
        Assert.Equal(0L, CLng(Issue(2)("partDownloaded")))
        StartService()
        Main.btnCancel.PerformClick()
        ' This restart runs with the service back up and waits until everything is downloaded; the
        ' button then hides itself.
        Run(Sub() Main.btnRestartDownloading.PerformClick(), AddressOf AllDownloaded)
        Assert.False(Main.btnRestartDownloading.Visible)
        ' The button is forced visible again so that a restart with nothing left shows only the
        ' single no-new-files message.
        Main.btnRestartDownloading.Visible = True
        Run(Sub() Main.btnRestartDownloading.PerformClick())
        Assert.Equal({"لا توجد ملفات جديدة للتنزيل"}, Messages)
    End Sub

    <Fact>
    Public Sub MergeJoinsThePartsUnderTheBookPasswordAndRenamesASinglePart()
        Fresh()
        SignInNewReader()
        Assert.False(IO.File.Exists(DataFolder & "3_1.pdf"))
        Assert.False(IO.File.Exists(DataFolder & "3_2.pdf"))
        ' The merged file is encrypted, so opening it without the book password must fail.
        Assert.ThrowsAny(Of Exception)(Function() New iTextSharp.text.pdf.PdfReader(DataFolder & "3.pdf"))
        Dim merged As New iTextSharp.text.pdf.PdfReader(DataFolder & "3.pdf", Text.Encoding.ASCII.GetBytes("pw3"))
        Assert.Equal(4, merged.NumberOfPages)
        Dim marks = iTextSharp.text.pdf.SimpleBookmark.GetBookmark(merged)
        Assert.Equal({"Page 1", "Page 2", "Page 1", "Page 2"}, marks.Select(Function(m) CStr(m("Title"))))
        ' The first token of each bookmark's Page entry is its page number, so the two parts'
        ' bookmarks point to pages 1 to 4 in turn.
        Assert.Equal({"1", "2", "3", "4"}, marks.Select(Function(m) CStr(m("Page")).Split(" "c)(0)))
        Assert.False(IO.File.Exists(DataFolder & "2_1.pdf"))
        ' Issue 2 has one part, which is renamed rather than merged and opens without a password.
        Assert.Equal(1, New iTextSharp.text.pdf.PdfReader(DataFolder & "2.pdf").NumberOfPages)
    End Sub

    <Fact>
    Public Sub ABookDeletedByTheUserIsDownloadedAgainOnlyOnce()
        Fresh()
        SignInNewReader()
        IO.File.Delete(DataFolder & "2.pdf")
        NewForms()
        SignIn("new@example.com", "secret")
        Start(AddressOf AllDownloaded)
        ' The first re-download of a deleted book raises maxTimes from 1 to 2.
        Assert.Equal(2L, CLng(Issue(2)("maxTimes")))
        IO.File.Delete(DataFolder & "2.pdf")
        NewForms()
        SignIn("new@example.com", "secret")
        ' After the second deletion the run only waits for the download group to hide, and the
        ' file must stay missing.
        Start(Function() Not Main.grpDownload.Visible)
        Assert.False(IO.File.Exists(DataFolder & "2.pdf"))
        Assert.Equal(1L, CLng(Issue(2)("partDownloaded")))
    End Sub

    <Fact>
    Public Sub StillNeedsInternetWhileAPartIsMissing()
        Fresh()
        SignInNewReader()
        ' StillNeedsInternet is a private instance method of Form1, so it is called through
        ' reflection.
        Dim stillNeeds = Function() CBool(GetType(Form1).GetMethod("StillNeedsInternet", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Main, Nothing))
        Assert.False(stillNeeds())
        ' Issue 3 has two parts, so marking only one as downloaded leaves a part missing.
        Execute("UPDATE issues SET partDownloaded = 1 WHERE issueID = 3")
        Assert.True(stillNeeds())
    End Sub
End Class
