' Holds the state shared across forms and the small helpers they call. Connection, IDtaikhoan,
' IDebook and JPG_PDF are read by forms to build queries and file paths. TraLoi carries the answer
' that BaoCao returns from the FrmBaoCao dialog. The helpers tidy user input, wait while pumping
' messages, show the shared report dialog, make a desktop shortcut and strip Vietnamese
' diacritics.
Imports System.Text
Imports System.Globalization
Imports System.Data.SqlClient
Module ModMain
    Public Connection As SqlConnection
    Public TenPhanmem As String = ""
    Public JPG_PDF As String = ""
    Public IDtaikhoan As Integer
    Public IDebook As String
    Public TrangHientai As Integer = 1
    ''' <summary>
    ''' This is a WHERE fragment padded with spaces so it can be concatenated into SQL; the default
    ''' keeps only rows with AnHien=1.
    ''' </summary>
    Public TimKiem As String = " WHERE AnHien=1 "
    Public TraLoi As Boolean

    'Xu ly xou' chuoi nhap tu ban phim
    Public Function StrTrim(ByVal StrInput As String) As String
        StrInput = StrInput.Replace(vbNewLine, " ") 'Thay the tat ca khoang trong luon la khoang trang.
        ' Each pass shortens runs of spaces, so the loop repeats until none are left: three spaces
        ' become two, then one. Tabs and a lone CR or LF are not touched.
        Do While StrInput.IndexOf("  ") >= 0
            StrInput = StrInput.Replace("  ", " ") 'Thu tieu tat ca cac khoang trong kep.
        Loop
        Return StrInput.Trim
    End Function
    Public Function StrTrimSearch(ByVal StrInput As String) As String
        StrInput = StrTrim(StrInput)
        ' Doubling each quote lets the result sit inside a SQL string literal, e.g. O'Neil becomes
        ' O''Neil.
        Return StrInput.Replace("'", "''")
    End Function
    Public Function StrChamPhay(ByVal StrInput As String) As String
        Return StrInput.Replace(",", ";")
    End Function

    'Tao Delay trong Form
    Public Sub Delay(ByVal Milliseconds As Integer)
        Dim BatDau As Integer = System.Environment.TickCount
        ' Busy-waits until more than Milliseconds have passed, running DoEvents each pass so
        ' painting and other events, including clicks, are handled meanwhile.
        Do While (System.Environment.TickCount - BatDau <= Milliseconds)
            My.Application.DoEvents()
        Loop
    End Sub

    'Bao cao thong bao ket qua
    Public Sub ThongBao(ByVal StrInput As String)
        FrmBaoCao.LabelMess.Text = StrInput.Trim
        FrmBaoCao.BtOk.Visible = False
        FrmBaoCao.BtCancel.Text = "Đóng lại"
        ' Sizes the dialog around its message with fixed margins and a 200-pixel minimum width: a
        ' label 150 wide gives 175, which is raised to 200.
        FrmBaoCao.Height = FrmBaoCao.LabelMess.Height + 106
        FrmBaoCao.Width = FrmBaoCao.LabelMess.Width + 25
        If FrmBaoCao.Width < 200 Then FrmBaoCao.Width = 200
        FrmBaoCao.ShowDialog()
        ' Disposing lets the next use of the default FrmBaoCao instance start from a fresh form.
        FrmBaoCao.Dispose()
    End Sub
    Public Function BaoCao(ByVal StrInput As String) As Boolean
        FrmBaoCao.LabelMess.Text = StrInput.Trim
        FrmBaoCao.BtOk.Visible = True
        FrmBaoCao.BtCancel.Text = "Hủy bỏ"
        FrmBaoCao.Height = FrmBaoCao.LabelMess.Height + 106
        FrmBaoCao.Width = FrmBaoCao.LabelMess.Width + 25
        If FrmBaoCao.Width < 200 Then FrmBaoCao.Width = 200
        FrmBaoCao.ShowDialog()
        FrmBaoCao.Dispose()
        ' TraLoi is returned as it stands after the dialog closes.
        Return TraLoi
    End Function

    'Tao liên kết trên Desktop
    Public Sub CreateShortcut(ByVal LinkFilename As String, ByVal LinkMess As String)
        ' Any failure, such as WScript.Shell being unavailable, is skipped silently and no
        ' shortcut is made.
        On Error Resume Next
        Dim Sh As Object
        Dim Link As Object
        Sh = CreateObject("WScript.Shell")
        Dim desktop As String = Sh.SpecialFolders("Desktop")
        ' An existing shortcut of that name is left alone rather than replaced.
        If My.Computer.FileSystem.FileExists(desktop & "\" & LinkFilename) Then Exit Sub
        Link = Sh.CreateShortcut(desktop & "\" & LinkFilename)
        Link.TargetPath = Application.ExecutablePath
        Link.WorkingDirectory = Application.StartupPath
        Link.Description = LinkMess
        Link.Save()
    End Sub

    'Xoa dau va doi chu co dau thanh khong dau
    'Chuoi Trim truocamac xu ly Unicode;
    Public Function RemoveUnicode(ByVal StrInput As String) As String
        Try
            StrInput = StrTrim(StrInput)
            'Chuyen StrInput thanh cac ky tu Unicode to hop 
            Dim tmpString As String = StrInput.Normalize(NormalizationForm.FormD)
            Dim sBuilder As New StringBuilder
            Dim Index As Integer
            For Index = 0 To tmpString.Length - 1
                Dim uCategory As System.Globalization.UnicodeCategory = CharUnicodeInfo.GetUnicodeCategory(tmpString(Index))
                If uCategory = UnicodeCategory.NonSpacingMark Then
                    Continue For
                Else
                    Dim TMP As String
                    Select Case tmpString(Index)
                        ' đ and Đ have no decomposition, so they are mapped by hand.
                        Case ChrW(273) 'đ 
                            TMP = "d"
                        Case ChrW(272) 'Đ 
                            TMP = "D"
                        Case Else
                            TMP = tmpString(Index)
                    End Select
                    sBuilder.Append(TMP)
                End If
            Next
            Return sBuilder.ToString.Normalize(NormalizationForm.FormD)
        Catch
            ' On error, such as a Nothing input making StrTrim throw, the input is returned
            ' unchanged; since StrInput was reassigned, a later failure returns the trimmed text.
            Return StrInput
        End Try
    End Function
End Module
