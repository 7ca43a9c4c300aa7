''' <summary>
''' Shows a paged list of ebooks as generated HTML in the WB browser control, with one
''' 120-pixel-high row per book. TrinhBay does all the rendering. It loads the matching IDebook
''' values using the TimKiem filter, the SapXep column and the TangDan direction. It sizes pages
''' from the browser height, then queries view counts, the cover and the details for each row on the
''' current page. Buttons, the page box, the mouse wheel, the sort combos and clicked links only
''' change TrangHientai, TimKiem, SapXep or TangDan and then call TrinhBay again. Links in the page
''' carry XEM or TUK markers, which WB_DocumentCompleted reads back.
''' </summary>
Public Class FrmMain
    ''' <summary>
    ''' IDebook values from the last query, in display order; TrinhBay indexes it by absolute row
    ''' number, so page offsets map straight onto it.
    ''' </summary>
    Private Table As DataTable
    ''' <summary>
    ''' Page count from the last render; Next, End and the page box use it as the upper bound, so it
    ''' is only current after TrinhBay has run.
    ''' </summary>
    Private TongTrang As Integer
    ''' <summary>
    ''' Setting the combo in the Load handler raises SelectedIndexChanged when the index really
    ''' changes, and that replaces this default with a column from the combo.
    ''' </summary>
    Private SapXep As String = " ORDER BY IDebook"
    Private TangDan As String = " ASC"
    Private Sub FrmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Height = Screen.PrimaryScreen.WorkingArea.Height
        Me.Width = Screen.PrimaryScreen.WorkingArea.Width - 40
        Me.Top = 10
        Me.Left = 20
        Me.Text = Me.Text & " - " & TenPhanmem.ToUpper
        ComSapxep.SelectedIndex = 0
        ComTangdan.SelectedIndex = 0
        ' Runs the resize logic once so the first page is laid out with the snapped height.
        FrmMain_ResizeEnd(sender, e)
    End Sub
    Private Sub FrmMain_ResizeEnd(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.ResizeEnd
        ' Shrinks the form so the browser height minus 2 is a whole number of 120-pixel rows,
        ' assuming the browser resizes with the form. Example: WB.Height 500 gives 498 Mod 120 =
        ' 18, so the form loses 18 pixels and the browser leaves room for exactly 4 rows.
        Me.Height = Me.Height - (WB.Height - 2) Mod 120
        TrinhBay()
    End Sub
    Sub TrinhBay()
        ' Any error inside the Try is shown with ThongBao and swallowed, so the cursor reset after
        ' End Try always runs.
        Me.Cursor = Cursors.WaitCursor
        Try
            Delay(200)
            Dim DENDONG As Integer, Data_Adapter As SqlClient.SqlDataAdapter, SQL, TRANG As String
            ' TimKiem must be empty or a complete WHERE clause, because the ORDER BY text is
            ' appended right after it.
            SQL = "SELECT IDebook FROM EBOOK " & TimKiem & SapXep & TangDan
            Data_Adapter = New SqlClient.SqlDataAdapter(SQL, Connection)
            '**********************************************************
            Table = New DataTable
            Data_Adapter.Fill(Table)
            '**********************************************************
            If Table.Rows.Count > 0 Then
                '*******************************************************************************************************************
                '******************************************************************************************************************
                TRANG = "<style>A.service { COLOR:MAROON; TEXT-DECORATION: none }A.service:visited { COLOR:MAROON; TEXT-DECORATION: none }A.service:hover { COLOR:MAROON; TEXT-DECORATION: underline }</style><body topmargin='0' leftmargin='0' rightmargin='0' bottommargin='0'><table border='0' cellpadding='1' cellspacing='0' style='border-collapse: collapse' width='100%' bordercolor='#C0C0C0'>"
                ' Rows per page come from the browser height, using the same 120-pixel row as the
                ' resize handler.
                Dim SODONG As Integer = (WB.Height - 2) \ 120
                ' Ceiling division: 23 books with 5 rows per page gives 4 + 1 = 5 pages.
                TongTrang = (Table.Rows.Count \ SODONG) + CInt(IIf(Table.Rows.Count Mod SODONG > 0, 1, 0))
                ' Pulls the page back when a new filter or sort leaves fewer pages than the one
                ' being shown.
                If TrangHientai > TongTrang Then TrangHientai = TongTrang
                Dim TUDONG As Integer
                TUDONG = (TrangHientai - 1) * SODONG
                ' The last page holds only the remainder. With 23 books, 5 per page, page 5:
                ' TUDONG = 20 and DENDONG = 20 + 3 = 23, so rows 20 to 22 are shown. Other pages
                ' add a full 5 rows.
                DENDONG = TUDONG + CInt(IIf(TrangHientai = TongTrang And Table.Rows.Count Mod SODONG > 0, Table.Rows.Count Mod SODONG, SODONG))
                For J As Integer = TUDONG To DENDONG - 1
                    '*******************************************************************************************************************
                    IDebook = Table.Rows(J)(0).ToString
                    '***************************************
                    Dim SQLj, MAUNEN, TIEUDE, SQLh, SoNX As String
                    Dim Data_Adapterj, Data_Adapterh As SqlClient.SqlDataAdapter
                    Dim Tablej, Tableh As DataTable
                    Dim NGUON() As String
                    ' Alternates the background by absolute row index, so the stripes stay
                    ' consistent across pages.
                    MAUNEN = "#DFFFFF" : If J Mod 2 = 0 Then MAUNEN = "WHITE"
                    SQLh = "SELECT * FROM NhatkyXem WHERE IDebook=" & IDebook
                    Data_Adapterh = New SqlClient.SqlDataAdapter(SQLh, Connection)
                    Tableh = New DataTable : Data_Adapterh.Fill(Tableh)
                    ' The "#,###" format turns zero into an empty string, which the next test uses
                    ' to detect no views; 1234 becomes "1,234".
                    SoNX = Tableh.Rows.Count.ToString("#,###")
                    If SoNX = "" Then
                        SoNX = "<p style='margin-top: 7px; margin-bottom: 0px; margin-right: 10px;' />+ Chưa có lượt xem nào. Mời xem !"
                    Else
                        SoNX = "<p style='margin-top: 7px; margin-bottom: 0px;; margin-right: 10px;' />+ Có " & SoNX & " lượt xem. Mời tiếp tục xem !"
                    End If
                    '*****************************************
                    SQLh = "SELECT * FROM AnhBia WHERE IDebook=" & IDebook
                    Data_Adapterh = New SqlClient.SqlDataAdapter(SQLh, Connection)
                    Tableh = New DataTable : Data_Adapterh.Fill(Tableh)
                    '********************************************************************
                    My.Computer.FileSystem.WriteAllBytes(Application.StartupPath & "\JPG_" & JPG_PDF & "\" & IDebook & ".jpg", Tableh.Rows(0)(1), False)
                    '*****************************************************
                    SQLj = "SELECT * FROM EBOOK INNER JOIN TaiKhoan ON EBOOK.IDtaikhoan = TaiKhoan.IDtaikhoan WHERE IDebook=" & IDebook
                    Data_Adapterj = New SqlClient.SqlDataAdapter(SQLj, Connection)
                    Tablej = New DataTable : Data_Adapterj.Fill(Tablej)
                    '*****************************************************
                    Dim DONG As Integer = J + 1
                    ' The title is the 1-based absolute row number followed by columns 1 to 4 of
                    ' the joined row, each HTML-encoded; the columns are chosen by position, so
                    ' the EBOOK column order matters.
                    TIEUDE = DONG.ToString & "/. " & MaHoaHtml(Tablej.Rows(0)(1)) & " / " & MaHoaHtml(Tablej.Rows(0)(2)) & ". - " & MaHoaHtml(Tablej.Rows(0)(3)) & ", " & MaHoaHtml(Tablej.Rows(0)(4))
                    Dim TOMTAT As String = "<br/>▪ <b><u>Tóm tắt</u>:</b> " & MaHoaHtml(Tablej.Rows(0)(6))
                    '*****************************************************'*****************************************************
                    '*****************************************************'*****************************************************
                    Dim TUKHOA As String = StrChamPhay(CStr(Tablej.Rows(0)(5))), DSTUKHOA() As String = Split(TUKHOA, ";")
                    TUKHOA = "" : For N As Integer = 0 To DSTUKHOA.Length - 1
                        TUKHOA = TUKHOA & "<a title='Nhóm dữ liệu theo từ khóa " & MaHoaHtml(DSTUKHOA(N).Trim.ToUpper) & "' class='service' href='#TUK" & MaHoaHtml(DSTUKHOA(N).Trim) & "'>" & MaHoaHtml(DSTUKHOA(N).Trim.ToUpper) & "</a>; "
                    Next
                    ' Drops the trailing "; "; Split always returns at least one element, so the
                    ' string is never shorter than two characters here.
                    TUKHOA = "<br/>▪ <b><u>Từ khóa</u>:</b> " & Mid(TUKHOA, 1, TUKHOA.Length - 2)
                    '********************************************************************************************************************
                    NGUON = Split(Tablej.Rows(0)(10), ":")
                    '********************************************************************************************************************
                    TRANG = TRANG & "<tr>" _
                    & "<td title='" & MaHoaHtml(UCase(NGUON(0))) & "' align='center' height='120' width='90' bgcolor='" & MAUNEN & "'><a href='#XEM" & Tablej.Rows(0)(0) & "'><img border='0' src='" & Application.StartupPath & "\JPG_" & JPG_PDF & "\" & IDebook & ".jpg' height='100' width='75'></a></td>" _
                    & "<td width='*' height='120' bgcolor='" & MAUNEN & "'>" _
                    & "<font style='font-size: 12pt' face='Tahoma'><i><a title='" & MaHoaHtml(UCase(NGUON(0))) & "' class='service' href='#XEM" & Tablej.Rows(0)(0) & "'>" & TIEUDE & "</i></a></font>" _
                    & "<font color='NAVY' style='font-size: 10pt' face='Tahoma'>" & TOMTAT & TUKHOA & "</font>" _
                    & "<font color='GREEN' style='font-size: 7pt' face='Tahoma'>" & SoNX & "</font>" _
                    & "</td><td width='3'></td>"
                    '*************************
                    TRANG = TRANG & "</tr>" '********************************************************************************************************************
                Next : TRANG = TRANG & "</table></body>"
                '******************************************
                TxtTrang.Text = CStr(TrangHientai) & "/" & CStr(TongTrang) & " - " & CStr(Table.Rows.Count) & " tên"
                ' Loading the page later raises DocumentCompleted, which also fires after each
                ' link click.
                WB.DocumentText = TRANG
            Else
                TxtTrang.Text = "0/0 - 0 tên"
                WB.DocumentText = ""
            End If
            WB.Focus()
            '***********************
        Catch : ThongBao(Err.Description) : End Try
        Me.Cursor = Cursors.Default
    End Sub
    Private Function MaHoaHtml(ByVal GiaTri As Object) As String
        ' Convert.ToString turns DBNull or Nothing into an empty string, so null columns render as
        ' blank text.
        Return System.Net.WebUtility.HtmlEncode(Convert.ToString(GiaTri))
    End Function
    Private Sub BtHome_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtHome.Click
        ' Resets to all visible books on page 1. Resetting the combos may itself re-render, before
        ' the explicit TrinhBay call.
        TimKiem = " WHERE AnHien=1 "
        TrangHientai = 1
        ComSapxep.SelectedIndex = 0
        ComTangdan.SelectedIndex = 0
        TrinhBay()
    End Sub
    Private Sub WB_DocumentCompleted(ByVal sender As Object, ByVal e As WebBrowserDocumentCompletedEventArgs) Handles WB.DocumentCompleted
        ' When no link is active the attribute is empty, and VB string comparison treats Nothing
        ' as empty too.
        Dim XEM As String = sender.Document.ActiveElement.getAttribute("href")
        If XEM = "" Then Exit Sub
        ' Skips the first 12 characters, the length of "about:blank#", the address of a page
        ' loaded through DocumentText. Example: "about:blank#TUKvan hoc" gives the marker "TUK"
        ' and the value "van hoc".
        XEM = Mid(XEM, 13, Len(XEM) - 12)
        IDebook = Mid(XEM, 4, Len(XEM) - 3)
        XEM = Mid(XEM, 1, 3)
        Select Case XEM
            ' FrmView reads the shared IDebook set just above and is disposed so the next open
            ' starts fresh.
            Case "XEM" : FrmView.ShowDialog() : FrmView.Dispose()
            Case "TUK"
                ' Filters to visible books whose TuKhoa contains the keyword, with quotes doubled
                ' for the SQL literal.
                TimKiem = " WHERE AnHien=1 AND TuKhoa LIKE N'%" & Replace(IDebook, "'", "''") & "%' "
                TrangHientai = 1
                TrinhBay()
        End Select
    End Sub
    Private Sub ComSapxep_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComSapxep.SelectedIndexChanged
        Select Case ComSapxep.SelectedIndex
            Case 0 : SapXep = " ORDER BY NhanDe"
            Case 1 : SapXep = " ORDER BY TacGia"
            Case 2 : SapXep = " ORDER BY NhaXuatban"
            Case 3 : SapXep = " ORDER BY NamXuatban"
        End Select
        ' Each sort change re-renders at once, keeping the current page unless it is now out of
        ' range.
        TrinhBay()
    End Sub
    Private Sub ComTangDan_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComTangdan.SelectedIndexChanged
        Select Case ComTangdan.SelectedIndex
            Case 0 : TangDan = " ASC"
            Case 1 : TangDan = " DESC"
        End Select
        TrinhBay()
    End Sub
    '*************************************************************************
    Private Sub BtBegin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtBegin.Click
        TrangHientai = 1
        TrinhBay()
    End Sub
    Private Sub BtBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtBack.Click
        ' Stays on page 1 at the start but still re-renders.
        If TrangHientai > 1 Then TrangHientai = TrangHientai - 1
        TrinhBay()
    End Sub
    Private Sub BtNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtNext.Click
        If TrangHientai < TongTrang Then TrangHientai = TrangHientai + 1
        TrinhBay()
    End Sub
    ''' <summary>
    ''' Wheel up moves back a page and wheel down moves forward, reusing the button handlers and
    ''' their bounds.
    ''' </summary>
    Private Sub FrmMain_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseWheel
        If e.Delta > 0 Then
            BtBack_Click(sender, e)
        Else
            BtNext_Click(sender, e)
        End If
    End Sub
    Private Sub BtEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtEnd.Click
        ' With no results TongTrang is 0, so this sets page 0.
        TrangHientai = TongTrang
        TrinhBay()
    End Sub
    Private Sub TxtTrang_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtTrang.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Val reads the leading number, so the displayed "3/7 - 40 tên" still parses as 3;
            ' values outside 1 to TongTrang keep the current page but re-render.
            Dim TRANG As Integer = CInt(Val(TxtTrang.Text))
            If TRANG > 0 And TRANG <= TongTrang Then TrangHientai = TRANG
            TrinhBay()
        End If
    End Sub
    '*************************************************************************
    Private Sub BtSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtSearch.Click
        ' Disposing after the modal dialog closes means the next open creates a new default
        ' instance.
        FrmSearch.ShowDialog()
        FrmSearch.Dispose()
    End Sub
    Private Sub BtQuit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtQuit.Click
        Me.Close()
    End Sub
    Private Sub FrmMain_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Closing this form also closes FrmDangNhap.
        FrmDangNhap.Close()
    End Sub
End Class
