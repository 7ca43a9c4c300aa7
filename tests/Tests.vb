' The tests of EbookLib2020's jobs (../shared/jobs.md), each through the program's own forms and module.
Public Class Tests
    ' J1: every .par line is listed by its name, the default one chosen, six check digits shown.
    Public Shared Sub LoginScreenListsDatabases()
        WritePar("127.0.0.1,14330;Khac;Kho khác;0" & vbCrLf & Server & ";EbookLib;Thư viện số;1")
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

    Private Shared Function LogInAs(account As String, password As String, Optional digits As String = Nothing) As FrmDangNhap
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
