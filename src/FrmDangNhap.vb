Imports System.Data.SqlClient

Public Class FrmDangNhap
    Private Sub FrmDangNhap_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' The settings file sits beside the executable and shares its name: the last three
            ' characters of the path are swapped, so C:\App\Lib.exe becomes C:\App\Lib.par.
            Dim ParFile As String = Application.ExecutablePath
            ParFile = ParFile.Substring(0, ParFile.Length - 3) & "par"
            ' Each non-empty line of the settings file describes one selectable database.
            Dim DongPar() As String = My.Computer.FileSystem.ReadAllText(ParFile).Split({vbCrLf}, StringSplitOptions.RemoveEmptyEntries)
            For i As Integer = 0 To DongPar.Length - 1
                Dim Truong() As String = Split(DongPar(i), ";")
                ' Each line is split on semicolons into fields 0, 1 and 2, which are joined in the
                ' order 2, 0, 1 with 100 spaces between them. BtOk_Click splits the text on the
                ' same 100 spaces to recover them. A line with fewer than four fields throws and
                ' ends up in the Catch.
                ComCSDL.Items.Add(Truong(2).Trim & Space(100) & Truong(0).Trim & Space(100) & Truong(1).Trim)
                ' A line whose field 3 is "1" is preselected. If several lines have it, the last
                ' one wins.
                If Truong(3).Trim = "1" Then ComCSDL.Text =
                    Truong(2).Trim & Space(100) & Truong(0).Trim & Space(100) & Truong(1).Trim
                LabCSDL.Text = Truong(2).Trim & Space(5)
                ' The combo only ever grows, so it ends up at least as wide as the label sized for
                ' the widest entry.
                If ComCSDL.Width < LabCSDL.Width Then ComCSDL.Width = LabCSDL.Width
            Next
            PanelCSDL.Width = ComCSDL.Width + 2
            ' The challenge is the current time as six digits, so 14:05:09 gives "140509". The
            ' user must type this into TxtThongSo to log in.
            LabThongSo.Text = Now.Hour.ToString("00") & Now.Minute.ToString("00") & Now.Second.ToString("00")
        Catch
            ' If the settings file is missing or cannot be parsed, the form closes after showing
            ' the message.
            ThongBao(Err.Description)
            Me.Close()
        End Try
    End Sub

    Private Sub LabMatma_MouseUp(sender As Object, e As MouseEventArgs) Handles LabMatma.MouseUp
        If e.Button <> Windows.Forms.MouseButtons.Left Then Exit Sub
        ' Releasing the left button masks the password again.
        TxtPassword.PasswordChar = "¤"
        LabMatma.ForeColor = Color.Green
    End Sub

    Private Sub LabMatma_MouseDown(sender As Object, e As MouseEventArgs) Handles LabMatma.MouseDown
        If e.Button <> Windows.Forms.MouseButtons.Left Then Exit Sub
        ' Holding the left button down on the label shows the password, because ChrW(0) turns
        ' masking off.
        TxtPassword.PasswordChar = ChrW(0)
        LabMatma.ForeColor = Color.Purple
    End Sub

    Private Sub TxtUsername_KeyDown(sender As Object, e As KeyEventArgs) Handles TxtUsername.KeyDown
        ' Pressing Enter in any of the three text boxes runs the same login as the button.
        If e.KeyCode = Keys.Enter Then BtOk_Click(sender, e)
    End Sub

    Private Sub TxtPassword_KeyDown(sender As Object, e As KeyEventArgs) Handles TxtPassword.KeyDown
        If e.KeyCode = Keys.Enter Then BtOk_Click(sender, e)
    End Sub

    Private Sub TxtThongSo_KeyDown(sender As Object, e As KeyEventArgs) Handles TxtThongSo.KeyDown
        If e.KeyCode = Keys.Enter Then BtOk_Click(sender, e)
    End Sub

    Private Sub BtOk_Click(sender As Object, e As EventArgs) Handles BtOk.Click
        CreateShortcut("EbookLib.lnk", "EbookLib " & ChrW(169) & "QVD.30042021")
        Try
            Dim Truong() As String = Split(ComCSDL.Text, Space(100))
            TenPhanmem = Truong(0) : JPG_PDF = Truong(2)
            ' The server name comes from settings field 0 and the database from field 1. The
            ' database name also feeds JPG_PDF.
            Connection = New SqlClient.SqlConnection("SERVER=" & Truong(1) & "; DATABASE=" & Truong(2) & "; UID=MyLib; PWD=<password>")
            Dim Taikhoan As String = TxtUsername.Text.Trim
            Dim MatMa As String = TxtPassword.Text.Trim
            If Taikhoan = "" Or MatMa = "" Then
                ThongBao("Tài khoản, mật mã không thể trống !")
                TxtUsername.Text = "" : TxtPassword.Text = ""
                TxtUsername.Focus()
                LabThongSo.Text = Now.Hour.ToString("00") & Now.Minute.ToString("00") & Now.Second.ToString("00")
                TxtThongSo.Text = ""
                Exit Sub
            End If
            ' The binary collation makes both matches exact and case-sensitive, so "Admin" does
            ' not match "admin".
            Dim Adap As New SqlDataAdapter("SELECT * FROM TaiKhoan " & _
                                "WHERE TaiKhoan = @TaiKhoan COLLATE Latin1_General_BIN2 AND " & _
                                        "MatMa = @MatMa COLLATE Latin1_General_BIN2", Connection)
            Adap.SelectCommand.Parameters.AddWithValue("@TaiKhoan", Taikhoan)
            Adap.SelectCommand.Parameters.AddWithValue("@MatMa", MatMa)
            Dim DTable As New Data.DataTable
            Adap.Fill(DTable)
            ' Login needs exactly one matching row. Zero rows or duplicates both count as failure.
            If DTable.Rows.Count = 1 Then
                If TxtThongSo.Text = LabThongSo.Text Then
                    IDtaikhoan = CInt(DTable.Rows(0)(0))
                    Hide()
                    ' These calls make per-database image and PDF folders under the startup
                    ' directory. They still succeed if the folders already exist.
                    My.Computer.FileSystem.CreateDirectory(Application.StartupPath & "\PDF_" & JPG_PDF)
                    My.Computer.FileSystem.CreateDirectory(Application.StartupPath & "\JPG_" & JPG_PDF)
                    FrmMain.Show()
                    Exit Sub
                Else
                    ThongBao("Vui lòng nhập đúng 6 ký số bên trái !")
                    TxtUsername.Text = "" : TxtPassword.Text = ""
                    TxtUsername.Focus()
                    LabThongSo.Text = Now.Hour.ToString("00") & Now.Minute.ToString("00") & Now.Second.ToString("00")
                    TxtThongSo.Text = ""
                    Exit Sub
                End If
            Else
                ThongBao("Đăng nhập thất bại. Vui lòng liên hệ người quản trị !...")
                TxtUsername.Text = "" : TxtPassword.Text = ""
                TxtUsername.Focus()
                ' Every failed attempt clears the inputs and issues a fresh challenge, so the
                ' previous code no longer matches.
                LabThongSo.Text = Now.Hour.ToString("00") & Now.Minute.ToString("00") & Now.Second.ToString("00")
                TxtThongSo.Text = ""
            End If
        Catch
            ' Connection or query errors are shown, and the form stays open for another try.
            ThongBao(Err.Description)
        End Try
    End Sub
End Class
