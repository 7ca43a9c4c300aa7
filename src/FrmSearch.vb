Imports System.Data.SqlClient
Public Class FrmSearch
    Private Sub FrmSearch_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Errors are ignored for the whole load, so a failing query leaves that combo box empty
        ' and does not stop the form from opening.
        On Error Resume Next
        Call DuyetNhande()
        ' Binding a DataSource selects its first row, so the text is cleared afterwards. With an
        ' empty box the prefix filter matches everything and the first 30 titles are listed.
        ComNhande.Text = ""
        ComNhande.Focus()
        Call DuyetTacGia()
        ComTacgia.Text = ""
        Call DuyetNhaXuatban()
        ComNhaXuatban.Text = ""
        Call DuyetNamXuatban()
        ComNamXuatban.Text = ""
        Call DuyetTuKhoa()
        ComTuKhoa.Text = ""
        ' Each source entry is a label, then 200 spaces, then a condition fragment. BtOk_Click
        ' splits on those 200 spaces and appends the fragment to IDtaikhoan, so ">0" means every
        ' source.
        ComTenTV.Items.Add("Tất cả các nguồn" + Space(200) + ">0")
        Dim Dapt As New SqlDataAdapter("SELECT DISTINCT Ten,IDtaikhoan FROM TaiKhoan WHERE IDtaikhoan IN (SELECT IDtaikhoan FROM EBOOK) ORDER BY Ten", Connection)
        Dim dt As New DataTable
        Dapt.Fill(dt)
        Dim tmp() As String
        For i As Integer = 0 To dt.Rows.Count - 1
            ' Only the part of Ten before the first colon is shown.
            tmp = Split(dt.Rows(i).Item(0).ToString.Trim, ":")
            ' For an account with IDtaikhoan 5, the fragment is "=5". BtOk_Click then builds
            ' "(IDtaikhoan=5)".
            ComTenTV.Items.Add(tmp(0) + Space(200) + "=" & dt.Rows(i).Item(1))
        Next
        ComTenTV.SelectedIndex = 0
    End Sub

    Private Sub DuyetNhande()
        On Error Resume Next
        ' This is a prefix match on the typed title, limited to distinct rows with AnHien=1 and to
        ' 30 suggestions.
        Dim dpa As New SqlDataAdapter("SELECT DISTINCT TOP 30 NhanDe FROM EBOOK WHERE AnHien=1 AND NhanDe LIKE @NhanDe + '%'", Connection)
        dpa.SelectCommand.Parameters.AddWithValue("@NhanDe", StrTrim(ComNhande.Text))
        Dim dt As New DataTable
        dpa.Fill(dt)
        ComNhande.DataSource = dt
        ComNhande.DisplayMember = "NhanDe"
        ComNhande.ValueMember = "NhanDe"
    End Sub
    Private Sub ComNhande_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ComNhande.KeyDown
        ' Pressing Enter re-queries the suggestions using what has been typed so far as the
        ' prefix.
        If e.KeyCode = Keys.Enter Then DuyetNhande() ' Load Du lieu
    End Sub

    Private Sub DuyetTacGia()
        On Error Resume Next
        Dim dpa As New SqlDataAdapter("SELECT DISTINCT TOP 30 TacGia FROM EBOOK WHERE AnHien=1 AND TacGia LIKE @TacGia + '%'", Connection)
        dpa.SelectCommand.Parameters.AddWithValue("@TacGia", StrTrim(ComTacgia.Text))
        Dim dt As New DataTable
        dpa.Fill(dt)
        ComTacgia.DataSource = dt
        ComTacgia.DisplayMember = "TacGia"
        ComTacgia.ValueMember = "TacGia"
    End Sub
    Private Sub ComTacGia_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ComTacgia.KeyDown
        If e.KeyCode = Keys.Enter Then DuyetTacGia() ' Load Du lieu
    End Sub

    Private Sub DuyetNhaXuatban()
        On Error Resume Next
        Dim dpa As New SqlDataAdapter("SELECT DISTINCT TOP 30 NhaXuatban FROM EBOOK WHERE AnHien=1 AND NhaXuatban LIKE @NhaXuatban + '%'", Connection)
        dpa.SelectCommand.Parameters.AddWithValue("@NhaXuatban", StrTrim(ComNhaXuatban.Text))
        Dim dt As New DataTable
        dpa.Fill(dt)
        ComNhaXuatban.DataSource = dt
        ComNhaXuatban.DisplayMember = "NhaXuatban"
        ComNhaXuatban.ValueMember = "NhaXuatban"
    End Sub
    Private Sub ComNhaXuatban_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ComNhaXuatban.KeyDown
        If e.KeyCode = Keys.Enter Then DuyetNhaXuatban() ' Load Du lieu
    End Sub

    Private Sub DuyetNamXuatban()
        On Error Resume Next
        Dim dpa As New SqlDataAdapter("SELECT DISTINCT TOP 30 NamXuatban FROM EBOOK WHERE AnHien=1 AND NamXuatban LIKE @NamXuatban + '%'", Connection)
        dpa.SelectCommand.Parameters.AddWithValue("@NamXuatban", StrTrim(ComNamXuatban.Text))
        Dim dt As New DataTable
        dpa.Fill(dt)
        ComNamXuatban.DataSource = dt
        ComNamXuatban.DisplayMember = "NamXuatban"
        ComNamXuatban.ValueMember = "NamXuatban"
    End Sub
    Private Sub ComNamXuatban_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ComNamXuatban.KeyDown
        If e.KeyCode = Keys.Enter Then DuyetNamXuatban() ' Load Du lieu
    End Sub

    Private Sub DuyetTuKhoa()
        On Error Resume Next
        ' Keyword rows are fetched the same way, but only 20, because each row can hold several
        ' keywords.
        Dim dpa As New SqlDataAdapter("SELECT DISTINCT TOP 20 TuKhoa FROM EBOOK WHERE AnHien=1 AND TuKhoa LIKE @TuKhoa + '%'", Connection)
        dpa.SelectCommand.Parameters.AddWithValue("@TuKhoa", StrTrim(ComTuKhoa.Text))
        Dim dt As New DataTable
        dpa.Fill(dt)
        ComTuKhoa.Items.Clear()
        Dim strchuoi, tk() As String
        For i As Integer = 0 To dt.Rows.Count - 1
            ' Keywords are upper-cased before splitting, so entries that differ only in case
            ' become duplicates and are removed below.
            strchuoi = StrChamPhay(dt.Rows(i).Item(0).ToString.ToUpper)
            tk = Split(strchuoi, ";")
            For j As Integer = 0 To tk.Length - 1
                ComTuKhoa.Items.Add(tk(j).Trim)
            Next
        Next
        ' This removes duplicates in place and keeps the first occurrence. After a removal, j1 is
        ' stepped back so the item that moved into that slot is checked too. For example, A,B,A,A
        ' becomes A,B.
        Dim i1, j1 As Integer
        i1 = 0
        While i1 <= ComTuKhoa.Items.Count - 2
            j1 = i1 + 1
            While j1 <= ComTuKhoa.Items.Count - 1
                If ComTuKhoa.Items(i1) = ComTuKhoa.Items(j1) Then
                    ComTuKhoa.Items.RemoveAt(j1)
                    j1 -= 1
                End If
                j1 += 1
            End While
            i1 += 1
        End While
        ' The box shows the first keyword; FrmSearch_Load clears it again afterwards.
        ComTuKhoa.Text = ComTuKhoa.Items(0)
    End Sub
    Private Sub ComTuKhoa_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ComTuKhoa.KeyDown
        If e.KeyCode = Keys.Enter Then DuyetTuKhoa() ' Load Du lieu
    End Sub

    Private Sub BtOk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtOk.Click
        Dim Nguon As String
        Dim tam() As String
        Dim Collation As String
        Dim NhanDe As String = StrTrim(ComNhande.Text)
        Dim TacGia As String = StrTrim(ComTacgia.Text)
        Dim NhaXuatban As String = StrTrim(ComNhaXuatban.Text)
        Dim NamXuatban As String = StrTrim(ComNamXuatban.Text)
        Dim TuKhoa As String = StrTrim(ComTuKhoa.Text)
        Dim DieuKien() As String
        Collation = ""
        ' When CheckViet is unchecked, the raw text is passed through RemoveUnicode instead of
        ' StrTrim. An accent-insensitive collation is also appended to each text condition.
        If CheckViet.Checked = False Then
            NhanDe = RemoveUnicode(ComNhande.Text)
            TacGia = RemoveUnicode(ComTacgia.Text)
            NhaXuatban = RemoveUnicode(ComNhaXuatban.Text)
            NamXuatban = RemoveUnicode(ComNamXuatban.Text)
            TuKhoa = RemoveUnicode(ComTuKhoa.Text)
            Collation = " COLLATE SQL_Latin1_General_CP1_CI_AI"
        End If
        ' Hidden rows are always excluded. TrangHientai is reset to 1 for every new search.
        TimKiem = " AND AnHien=1 "
        TrangHientai = 1
        If NhanDe <> "" Then
            ' Single quotes are doubled so the value stays inside the N'...' literal. The % on
            ' both sides makes this a substring match.
            TimKiem += " AND NhanDe LIKE N'%" + NhanDe.Replace("'", "''") + "%'" + Collation
        End If
        If TacGia <> "" Then
            TimKiem += " AND TacGia LIKE N'%" + TacGia.Replace("'", "''") + "%'" + Collation
        End If
        If NhaXuatban <> "" Then
            TimKiem += " AND NhaXuatban LIKE N'%" + NhaXuatban.Replace("'", "''") + "%'" + Collation
        End If
        If NamXuatban <> "" Then
            ' The year has no % wildcards, no N prefix and no collation, so it matches only as
            ' typed unless the user types wildcards.
            TimKiem += " AND NamXuatban LIKE '" + NamXuatban.Replace("'", "''") + "'"
        End If
        If TuKhoa <> "" Then
            TimKiem += " AND TuKhoa LIKE N'%" + TuKhoa.Replace("'", "''") + "%'" + Collation
        End If
        tam = Split(ComTenTV.Text, Space(200))
        ' A fragment may hold several conditions joined by "+". For example, "=3+=7" becomes
        ' "(IDtaikhoan=3 OR IDtaikhoan=7)".
        DieuKien = Split(tam(1), "+")
        Nguon = ""
        For i As Integer = 0 To DieuKien.Length - 1
            Nguon += "IDtaikhoan" + DieuKien(i) + " OR "
        Next
        ' The last 4 characters removed are the trailing " OR ".
        Nguon = "(" + Nguon.Substring(0, Nguon.Length - 4) + ")"
        ' The final result looks like " WHERE (IDtaikhoan>0) AND AnHien=1 AND NhanDe LIKE
        ' N'%x%'...". It is complete before FrmMain.TrinhBay is called.
        TimKiem = " WHERE " + Nguon + TimKiem
        FrmMain.TrinhBay()
        Close()
    End Sub
    Private Sub BtCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtCancel.Click
        ' Closing here leaves TimKiem and TrangHientai unchanged.
        Close()
    End Sub
End Class
