' The tests of EbookLib2020's jobs, each through the program's own forms and module.
Public Class Tests
    ' J1: every .par line is listed by its name, blank lines passed over, the default one chosen, six check digits shown.
    Public Shared Sub LoginScreenListsDatabases()
        WritePar(Server & ";Khac;Kho khác;0" & vbCrLf & vbCrLf & Server & ";EbookLib;Thư viện số;1" & vbCrLf)
        Dim login = Forms.FrmDangNhap
        login.Show()
        Assert(login.ComCSDL.Items.Count = 2, "databases listed: " & login.ComCSDL.Items.Count)
        Assert(login.ComCSDL.Text.StartsWith("Thư viện số "), "default chosen: " & login.ComCSDL.Text)
        Assert(login.ComCSDL.Items(0).ToString().StartsWith("Kho khác "), "listed by name: " & login.ComCSDL.Items(0).ToString())
        Assert(Text.RegularExpressions.Regex.IsMatch(login.LabThongSo.Text, "^\d{6}$"), "six digits: " & login.LabThongSo.Text)
    End Sub

    ' J1: a line with too few fields gives a message and closes the login.
    Public Shared Sub LoginScreenRefusesBadPar()
        WritePar(Server & ";EbookLib")
        Messages.Clear()
        Dim login = Forms.FrmDangNhap
        login.Show()
        Assert(Messages.Count = 1, "one message: " & Messages.Count)
        Assert(Pump(Function() Not login.Visible), "login closed")
    End Sub

    ' J2: holding the left button on "Mật mã" shows the password; releasing, or another button, hides it.
    Public Shared Sub PasswordShownWhileHeld()
        WritePar(Server & ";EbookLib;Thư viện số;1")
        Dim login = Forms.FrmDangNhap
        login.Show()
        Raise(login.LabMatma, "OnMouseDown", New MouseEventArgs(MouseButtons.Right, 1, 0, 0, 0))
        Assert(login.TxtPassword.PasswordChar = "¤"c, "right button leaves it hidden")
        Raise(login.LabMatma, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
        Assert(login.TxtPassword.PasswordChar = ChrW(0), "shown while held")
        Raise(login.LabMatma, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
        Assert(login.TxtPassword.PasswordChar = "¤"c, "hidden on release")
    End Sub

    ' J3: the example account with the six digits hides the login, opens the main window and makes the folders.
    Public Shared Sub LogInOpensMainWindow()
        For Each folder In {"PDF_EbookLib", "JPG_EbookLib"}
            If Directory.Exists(Path.Combine(Application.StartupPath, folder)) Then Directory.Delete(Path.Combine(Application.StartupPath, folder), True)
        Next
        IDtaikhoan = 0
        Dim login = LogInAs("docgia", "Sach2020")
        Assert(Not login.Visible AndAlso Forms.FrmMain.Visible, "main window instead of the login")
        Assert(IDtaikhoan = 1 AndAlso JPG_PDF = "EbookLib" AndAlso TenPhanmem = "Thư viện số", "account " & IDtaikhoan & ", database " & JPG_PDF)
        Assert(Directory.Exists(Path.Combine(Application.StartupPath, "PDF_EbookLib")) AndAlso Directory.Exists(Path.Combine(Application.StartupPath, "JPG_EbookLib")), "PDF_ and JPG_ folders")
    End Sub

    ' J3: an empty field, wrong digits, a wrong password or one in other letter case: each its own message, boxes cleared.
    Public Shared Sub LogInRefusals()
        For Each attempt In {({"docgia", "", Nothing}, "Tài khoản, mật mã không thể trống !"),
                             ({"docgia", "Sach2020", "999999"}, "Vui lòng nhập đúng 6 ký số bên trái !"),
                             ({"docgia", "Sach2021", Nothing}, "Đăng nhập thất bại. Vui lòng liên hệ người quản trị !..."),
                             ({"docgia", "sach2020", Nothing}, "Đăng nhập thất bại. Vui lòng liên hệ người quản trị !..."),
                             ({"DOCGIA", "Sach2020", Nothing}, "Đăng nhập thất bại. Vui lòng liên hệ người quản trị !...")}
            Messages.Clear()
            Dim login = LogInAs(attempt.Item1(0), attempt.Item1(1), attempt.Item1(2))
            Assert(Messages.SequenceEqual({attempt.Item2}), attempt.Item1(1) & ": " & String.Join("|", Messages))
            Assert(login.Visible AndAlso login.TxtUsername.Text & login.TxtPassword.Text & login.TxtThongSo.Text = "", "boxes cleared")
        Next
    End Sub

    ' J4: logging in makes EbookLib.lnk on the desktop naming the program; an existing one is left alone.
    Public Shared Sub DesktopShortcut()
        Dim link = Path.Combine(Environment.GetEnvironmentVariable("HOME"), "Desktop", "EbookLib.lnk")
        If File.Exists(link) Then File.Delete(link)
        LogInAs("docgia", "Sach2020")
        Dim text = If(File.Exists(link), File.ReadAllText(link), "no shortcut")
        Assert(text.Contains(Application.ExecutablePath) AndAlso text.Contains(Application.StartupPath) AndAlso text.Contains("EbookLib ©QVD.30042021"), text)
        File.WriteAllText(link, "kept")
        LogInAs("docgia", "")
        Assert(File.ReadAllText(link) = "kept", "existing shortcut replaced")
    End Sub

    ' J5: the page box and the covers of page 1 by title; no visible book; a book with no cover row.
    Public Shared Sub BookListPage()
        LogInAs("docgia", "Sach2020")
        Dim main = Forms.FrmMain
        Assert(main.TxtTrang.Text = "1/3 - 13 tên", "page box: " & main.TxtTrang.Text)
        Dim covers = PageCovers(AddressOf main.TrinhBay)
        Assert(covers = "4 6 9 10 11", "covers of page 1: " & covers)
        Messages.Clear()
        Query("DELETE FROM AnhBia WHERE IDebook=@p0", 10)
        Try
            main.TrinhBay()
        Finally
            Query("INSERT INTO AnhBia (IDebook, AnhBia) SELECT @p0, AnhBia FROM AnhBia WHERE IDebook=@p1", 10, 1)
        End Try
        Assert(Messages.Count = 1, "a book with no cover gives a message: " & Messages.Count)
        TimKiem = " WHERE AnHien=1 AND NhanDe LIKE N'%không có%' "
        main.TrinhBay()
        Assert(main.TxtTrang.Text = "0/0 - 0 tên", "no visible book: " & main.TxtTrang.Text)
    End Sub

    ' J6: the buttons, a typed page + Enter and the mouse wheel move within 1..last.
    Public Shared Sub Paging()
        LogInAs("docgia", "Sach2020")
        Dim main = Forms.FrmMain
        Assert(PageCovers(AddressOf main.BtNext.PerformClick) = "2 3 5 8 13", "covers of page 2")
        Dim go = Sub(action As Action, page As String)
                     action()
                     Assert(main.TxtTrang.Text = page & " - 13 tên", page & " expected: " & main.TxtTrang.Text)
                 End Sub
        go(AddressOf main.BtEnd.PerformClick, "3/3")
        go(AddressOf main.BtNext.PerformClick, "3/3")
        go(AddressOf main.BtBack.PerformClick, "2/3")
        go(AddressOf main.BtBegin.PerformClick, "1/3")
        go(AddressOf main.BtBack.PerformClick, "1/3")
        go(Sub() TypePage(main, "3"), "3/3")
        go(Sub() TypePage(main, "9"), "3/3")
        go(Sub() Raise(main, "OnMouseWheel", New MouseEventArgs(MouseButtons.None, 0, 0, 0, 120)), "2/3")
        go(Sub() Raise(main, "OnMouseWheel", New MouseEventArgs(MouseButtons.None, 0, 0, 0, -120)), "3/3")
    End Sub

    ' J7: each sort field, ascending and descending, brings its own books to page 1.
    Public Shared Sub Sorting()
        LogInAs("docgia", "Sach2020")
        Dim main = Forms.FrmMain
        Dim expected = {"4 6 9 10 11", "1 3 7 12 13", "5 6 7 8 9", "2 4 11 12 13", "6 7 8 11 13", "1 2 5 10 12", "7 8 11 12 13", "2 3 4 5 9"}
        For field = 0 To 3
            For order = 0 To 1
                main.ComSapxep.SelectedIndex = field
                main.ComTangdan.SelectedIndex = order
                Dim covers = PageCovers(AddressOf main.TrinhBay)
                Assert(covers = expected(field * 2 + order), "sort " & field & "/" & order & ": " & covers)
            Next
        Next
    End Sub

    ' J8: Home after a filter, another sort and page: every visible book from page 1 by title.
    Public Shared Sub HomeAfterFilter()
        LogInAs("docgia", "Sach2020")
        Dim main = Forms.FrmMain
        main.ComSapxep.SelectedIndex = 3
        main.ComTangdan.SelectedIndex = 1
        TimKiem = " WHERE AnHien=1 AND NamXuatban LIKE N'201%' "
        main.BtEnd.PerformClick()
        Assert(main.TxtTrang.Text = "2/2 - 10 tên", "filtered: " & main.TxtTrang.Text)
        main.BtHome.PerformClick()
        Assert(main.TxtTrang.Text = "1/3 - 13 tên", "home: " & main.TxtTrang.Text)
        Assert(main.ComSapxep.SelectedIndex = 0 AndAlso main.ComTangdan.SelectedIndex = 0 AndAlso PageCovers(AddressOf main.TrinhBay) = "4 6 9 10 11", "default sort")
    End Sub

    ' J9: a keyword link lists, from page 1, the visible books whose keywords hold it (the hidden one has it too);
    ' a completed page with no active link leaves the list as it was.
    Public Shared Sub KeywordLink()
        LogInAs("docgia", "Sach2020")
        Dim main = Forms.FrmMain
        main.BtNext.PerformClick()
        Dim covers = PageCovers(Sub() Follow(main, "about:blank#TUKTiểu thuyết"))
        Assert(main.TxtTrang.Text = "1/1 - 3 tên" AndAlso covers = "2 3 10", "keyword: " & main.TxtTrang.Text & ", covers " & covers)
        covers = PageCovers(Sub() Follow(main, Nothing))
        Assert(main.TxtTrang.Text = "1/1 - 3 tên" AndAlso covers = "", "no link: " & main.TxtTrang.Text & ", covers " & covers)
    End Sub

    ' J14: THOÁT RA closes the main window and the hidden login, the program's main form, so the program ends.
    Public Shared Sub QuitEndsProgram()
        Dim login = LogInAs("docgia", "Sach2020")
        Dim main = Forms.FrmMain
        main.BtQuit.PerformClick()
        Assert(main.IsDisposed AndAlso login.IsDisposed, "both closed")
    End Sub

    ' J10: the dialog opens with its suggestion and source lists; Enter lists the titles with the typed start;
    ' Cancel leaves the list as it was.
    Public Shared Sub SearchLists()
        LogInAs("docgia", "Sach2020")
        Dim main = Forms.FrmMain
        main.BtNext.PerformClick()
        Dim counts = "", started = ""
        Search(main, Sub(search)
                   counts = String.Join(" ", {search.ComNhande, search.ComTacgia, search.ComNhaXuatban, search.ComNamXuatban, search.ComTuKhoa, search.ComTenTV}.Select(Function(box) box.Items.Count))
                   search.ComNhande.Text = "t"
                   Raise(search.ComNhande, "OnKeyDown", New KeyEventArgs(Keys.Enter))
                   started = String.Join("|", search.ComNhande.Items.Cast(Of Object).Select(Function(item) search.ComNhande.GetItemText(item)))
                   search.BtCancel.PerformClick()
               End Sub)
        Assert(counts = "13 12 5 13 13 2", "list sizes: " & counts)
        Assert(started = "Tắt đèn|Thơ thơ|Truyện Kiều", "titles starting with t: " & started)
        Assert(main.TxtTrang.Text = "2/3 - 13 tên", "Cancel keeps the list: " & main.TxtTrang.Text)
    End Sub

    ' J10: OK filters from page 1: a title part with accents, one with an apostrophe, an author without them, a source, nothing.
    Public Shared Sub SearchFilters()
        LogInAs("docgia", "Sach2020")
        Dim main = Forms.FrmMain
        Dim sources = ""
        Query("INSERT INTO TaiKhoan (Ten, TaiKhoan, MatMa) VALUES (@p0, @p1, @p1)", "Nhà sách Tư nhân: Sách tặng", "tang")
        Query("INSERT INTO EBOOK (NhanDe, TacGia, NhaXuatban, NamXuatban, TuKhoa, TomTat, AnHien, IDtaikhoan) SELECT @p0, @p0, @p0, @p1, @p0, @p0, 1, IDtaikhoan FROM TaiKhoan WHERE TaiKhoan=@p2", "Sách tặng O'Neil", "2022", "tang")
        Try
            Query("INSERT INTO AnhBia (IDebook, AnhBia) SELECT MAX(IDebook), 0x00 FROM EBOOK")
            For Each attempt In {("phiêu lưu", "", True, 0, "1/1 - 1 tên"), ("O'Neil", "", True, 0, "1/1 - 1 tên"), ("", "ngo tat", False, 0, "1/1 - 1 tên"),
                                 ("", "", True, 1, "1/1 - 1 tên"), ("", "", True, 2, "1/3 - 13 tên"), ("", "", True, 0, "1/3 - 14 tên")}
                main.BtNext.PerformClick()
                Search(main, Sub(search)
                           search.ComNhande.Text = attempt.Item1
                           search.ComTacgia.Text = attempt.Item2
                           search.CheckViet.Checked = attempt.Item3
                           search.ComTenTV.SelectedIndex = attempt.Item4
                           sources = String.Join("|", search.ComTenTV.Items.Cast(Of String).Select(Function(item) item.Trim()))
                           search.BtOk.PerformClick()
                       End Sub)
                Assert(main.TxtTrang.Text = attempt.Item5, attempt.ToString() & ": " & main.TxtTrang.Text)
            Next
        Finally
            Query("DELETE FROM AnhBia WHERE IDebook IN (SELECT IDebook FROM EBOOK WHERE NhanDe=@p0)", "Sách tặng O'Neil")
            Query("DELETE FROM EBOOK WHERE NhanDe=@p0", "Sách tặng O'Neil")
            Query("DELETE FROM TaiKhoan WHERE TaiKhoan=@p0", "tang")
        End Try
        Assert(sources Like "Tất cả các nguồn *>0|Nhà sách Tư nhân *=2|Thư viện Tỉnh *=1", "sources: " & sources)
    End Sub

    ' J11: a row's #XEM link opens the book's details, with its cover and no message.
    Public Shared Sub BookDetails()
        LogInAs("docgia", "Sach2020")
        Messages.Clear()
        Dim width = 0
        Answer(Of FrmView)(Sub(view) AddHandler view.Shown, Sub()
                                                                 width = If(view.PicBiaSach.Image Is Nothing, -1, view.PicBiaSach.Image.Width)
                                                                 view.Close()
                                                             End Sub)
        Follow(Forms.FrmMain, "about:blank#XEM4")
        Assert(IDebook = "4" AndAlso width = 30 AndAlso Messages.Count = 0, "cover shown: " & width & " " & String.Join("|", Messages))
    End Sub

    ' J12: the "Xem nội dung" link or a cover click writes the PDF once (again when DaSua is set, which it clears once
    ' the file is written), logs the reading and opens the file in the reader; a book with no PDF gives a message.
    Public Shared Sub ReadBook()
        LogInAs("docgia", "Sach2020")
        Dim pdf = Path.Combine(Application.StartupPath, "PDF_EbookLib", "4.pdf")
        Dim stored = CType(Query("SELECT NoiDung FROM NoiDung WHERE IDebook=@p0", 4).Rows(0)(0), Byte())
        Dim readings = Function() Query("SELECT Ngay FROM NhatkyXem WHERE IDebook=@p0 AND IDtaikhoan=@p1 AND Ngay=@p2", 4, 1, Date.Today).Rows.Count
        Dim log = Environment.GetEnvironmentVariable("FOXIT_LOG")
        File.Delete(pdf)
        File.Delete(log)
        IDebook = "4"
        Dim view = Forms.FrmView
        view.Show()
        Dim before = readings()
        Follow(view, "about:blank#XEM")
        Assert(File.ReadAllBytes(pdf).SequenceEqual(stored) AndAlso readings() = before + 1, "PDF written and the reading logged")
        Assert(Pump(Function() File.Exists(log) AndAlso File.ReadAllText(log).Contains("PDF_EbookLib/4.pdf: Pages: 1")), "reader opened it")
        File.WriteAllText(pdf, "cached")
        Raise(view.PicBiaSach, "OnClick", EventArgs.Empty)
        Assert(File.ReadAllText(pdf) = "cached" AndAlso readings() = before + 2, "cached file kept, reading logged")
        Query("UPDATE NoiDung SET DaSua=1 WHERE IDebook=@p0", 4)
        Messages.Clear()
        Using reader = File.Open(pdf, FileMode.Open, FileAccess.Read, FileShare.Read)
            Raise(view.PicBiaSach, "OnClick", EventArgs.Empty)
        End Using
        Assert(Messages.Count = 1 AndAlso Not IsDBNull(Query("SELECT DaSua FROM NoiDung WHERE IDebook=@p0", 4).Rows(0)(0)), "a file still open in the reader keeps DaSua set")
        Raise(view.PicBiaSach, "OnClick", EventArgs.Empty)
        Assert(File.ReadAllBytes(pdf).SequenceEqual(stored) AndAlso IsDBNull(Query("SELECT DaSua FROM NoiDung WHERE IDebook=@p0", 4).Rows(0)(0)), "changed PDF rewritten, DaSua cleared")
        Messages.Clear()
        Query("DELETE FROM NoiDung WHERE IDebook=@p0", 7)
        Try
            IDebook = "7"
            File.Delete(Path.Combine(Application.StartupPath, "PDF_EbookLib", "7.pdf"))
            Raise(view.PicBiaSach, "OnClick", EventArgs.Empty)
        Finally
            Query("INSERT INTO NoiDung (IDebook, NoiDung) SELECT @p0, NoiDung FROM NoiDung WHERE IDebook=@p1", 7, 1)
        End Try
        Assert(Messages.Count = 1, "no PDF gives a message: " & Messages.Count)
    End Sub

    Private Shared Sub Search(main As FrmMain, fill As Action(Of FrmSearch))
        Answer(Of FrmSearch)(fill)
        main.BtSearch.PerformClick()
    End Sub

    Private Shared Sub TypePage(main As FrmMain, page As String)
        main.TxtTrang.Text = page
        Raise(main.TxtTrang, "OnKeyDown", New KeyEventArgs(Keys.Enter))
    End Sub

    ' The ids of the covers that the action writes, smallest first.
    Private Shared Function PageCovers(redraw As Action) As String
        Dim folder = Path.Combine(Application.StartupPath, "JPG_EbookLib")
        For Each cover In Directory.GetFiles(folder)
            File.Delete(cover)
        Next
        redraw()
        Return String.Join(" ", Directory.GetFiles(folder).Select(Function(cover) CInt(Path.GetFileNameWithoutExtension(cover))).OrderBy(Function(id) id))
    End Function

    ' Runs SQL of the test's own through the program's connection, its values as @p0, @p1, ...
    Private Shared Function Query(sql As String, ParamArray values As Object()) As DataTable
        Dim adapter As New SqlClient.SqlDataAdapter(sql, Connection)
        For i = 0 To values.Length - 1
            adapter.SelectCommand.Parameters.AddWithValue("@p" & i, values(i))
        Next
        Dim table As New DataTable
        adapter.Fill(table)
        Return table
    End Function

    ' Logs in through the login form as the program starts it: all visible books, page 1.
    Private Shared Function LogInAs(account As String, password As String, Optional digits As String = Nothing) As FrmDangNhap
        TimKiem = " WHERE AnHien=1 "
        TrangHientai = 1
        WritePar(Server & ";EbookLib;Thư viện số;1")
        Dim login = Forms.FrmDangNhap
        login.Show()
        login.TxtUsername.Text = account
        login.TxtPassword.Text = password
        login.TxtThongSo.Text = If(digits, login.LabThongSo.Text)
        login.BtOk.PerformClick()
        Return login
    End Function

    ' J13: ThongBao shows the trimmed text with a close button only; BaoCao answers OK True, Cancel False.
    Public Shared Sub MessageAndQuestion()
        Dim okShown As Boolean, closeText As String = ""
        Messages.Clear()
        Answer(Of FrmBaoCao)(Sub(box)
                                 okShown = box.BtOk.Visible
                                 closeText = box.BtCancel.Text
                                 box.BtCancel.PerformClick()
                             End Sub)
        ThongBao("  Xin chào  ")
        Assert(Messages.SequenceEqual({"Xin chào"}) AndAlso Not okShown AndAlso closeText = "Đóng lại", "message: " & String.Join("|", Messages))
        Answer(Of FrmBaoCao)(Sub(box) box.BtOk.PerformClick())
        Assert(BaoCao("Tiếp tục?"), "OK answers True")
        Answer(Of FrmBaoCao)(Sub(box) box.BtCancel.PerformClick())
        Assert(Not BaoCao("Tiếp tục?"), "Cancel answers False")
    End Sub

    ' The rules the jobs rest on.
    Public Shared Sub TextRules()
        Assert(StrTrim("  a" & vbCrLf & "b     c ") = "a b c", "StrTrim: " & StrTrim("  a" & vbCrLf & "b     c "))
        Assert(StrTrimSearch(" O'Neil  Kể ") = "O''Neil Kể", "StrTrimSearch")
        Assert(StrChamPhay("Thơ, Văn; Sử") = "Thơ; Văn; Sử", "StrChamPhay")
        Assert(RemoveUnicode(" Đường  Sách ") = "Duong Sach", "RemoveUnicode: " & RemoveUnicode(" Đường  Sách "))
        Assert(RemoveUnicode("Nguyễn Ánh Ưu đãi") = "Nguyen Anh Uu dai", "RemoveUnicode: " & RemoveUnicode("Nguyễn Ánh Ưu đãi"))
        Dim pumped = False, start = Environment.TickCount
        Threading.SynchronizationContext.Current.Post(Sub(state) pumped = True, Nothing)
        Delay(100)
        Assert(Environment.TickCount - start >= 100 AndAlso pumped, "Delay waits and pumps messages")
    End Sub
End Class
