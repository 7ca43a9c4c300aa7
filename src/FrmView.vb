' Shows one ebook's details and opens its PDF. On load, the book row joined with its account is
' rendered as HTML into WB, and the cover bytes from AnhBia fill PicBiaSach; the shared IDebook
' from ModMain picks the rows. Clicking the cover or the page's XEM anchor runs View. View writes
' or refreshes a cached PDF from NoiDung, logs the view in NhatkyXem and starts FoxitReader on the
' file. Errors in either path are shown through ThongBao.
Imports System.Data
Imports System.Data.SqlClient
Imports System.IO
Public Class FrmView
    Private Sub FrmView_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            ' Pumps messages for a little over 200 ms before any query runs.
            Delay(200)
            Const PageHead As String = "<style>A.service { COLOR:RED; TEXT-DECORATION: none }A.service:visited { COLOR:RED; TEXT-DECORATION: none }A.service:hover { COLOR:Blue; TEXT-DECORATION: underline }</style><body margin='10' bgcolor='#F0F0F0'><font color='#000080' style='font-size: 11pt' face='Tahoma'>"
            Dim CoverPic As Byte()
            Dim MP As MemoryStream
            Dim DAdapter As SqlDataAdapter
            Dim Str As String = PageHead

            'TRINH BAY NOI DUNG
            DAdapter = New SqlDataAdapter("SELECT * FROM EBOOK INNER JOIN TaiKhoan ON EBOOK.IDtaikhoan = TaiKhoan.IDtaikhoan WHERE IDebook=@IDebook", Connection)
            ' Every query in this form is keyed by the shared IDebook; if no row matches, Rows(0)
            ' throws and the Catch below shows the message.
            DAdapter.SelectCommand.Parameters.AddWithValue("@IDebook", IDebook)
            Dim DTable As New DataTable()
            DAdapter.Fill(DTable)

            Dim Str_Source() As String
            ' Column 10 is cut at each colon and only the text before the first one becomes the
            ' green heading, e.g. Khoa hoc:Lop 5 gives KHOA HOC; text with no colon is used whole.
            Str_Source = Split(DTable.Rows(0).Item(10), ":")

            ' Columns are read by position, so the column order of EBOOK joined with TaiKhoan
            ' fixes the layout: 1 and 2 around the slash, 3 and 4 after the dash, 6 as the
            ' summary.
            Str = Str & "<font color='MAROON' style='font-size: 13pt'><i>" & DTable.Rows(0).Item(1) & " / " & DTable.Rows(0).Item(2) & ". - " & DTable.Rows(0).Item(3) & ", " & DTable.Rows(0).Item(4) & "</i></font>" & "<p style='margin-top: 10px; margin-bottom: 0px; ' /><b><u>Tóm tắt</u>:</b> " & DTable.Rows(0).Item(6) & "<p style='margin-top: 10px; margin-bottom: 20px; ' /><font color='GREEN' face='Times new roman' style='font-size: 16pt'><center><b>- " & Str_Source(0).ToString.ToUpper & " -</b></center></font>"
            Str = Str & "<p style='margin-top: 15px; margin-bottom: 0px; '><b><a title='Nháy vào để xem nội dung ↓' class='service' href='#XEM'>Xem nội dung</a></b><p/>"
            ' Setting DocumentText makes WB raise DocumentCompleted, which is where the XEM link
            ' is handled.
            WB.DocumentText = Str & "</font></body>"


            'LAY ANH BIA
            DAdapter = New SqlDataAdapter("SELECT * FROM AnhBia WHERE IDebook=@IDebook", Connection)
            DAdapter.SelectCommand.Parameters.AddWithValue("@IDebook", IDebook)
            DTable = New DataTable()
            DAdapter.Fill(DTable)

            ' Column 1 of AnhBia holds the image bytes; MP is left open because Image.FromStream
            ' needs its stream for as long as the image is used.
            CoverPic = DTable.Rows(0).Item(1)
            MP = New MemoryStream(CoverPic)
            PicBiaSach.Image = Image.FromStream(MP)

        Catch
            ThongBao(Err.Description)

        End Try
    End Sub
    ''' <summary>
    ''' Overwrites NamePDF with the NoiDung bytes of the current book; a missing row throws to the
    ''' caller, whose Catch reports it.
    ''' </summary>
    Private Sub WritePDF(ByVal NamePDF As String)
        Dim DAdapter As New SqlDataAdapter("SELECT NoiDung FROM NoiDung WHERE IDebook=@IDebook", Connection)
        DAdapter.SelectCommand.Parameters.AddWithValue("@IDebook", IDebook)
        Dim DTable As New DataTable()
        ' Allows 120 seconds for the query, which returns the whole PDF in one value.
        DAdapter.SelectCommand.CommandTimeout = 120
        DAdapter.Fill(DTable)
        My.Computer.FileSystem.WriteAllBytes(NamePDF, DTable.Rows(0).Item(0), False)
    End Sub
    Private Sub View()
        'Kiem tra neu file de thi tu chiu
        Me.Cursor = Cursors.WaitCursor
        Try
            ' Opened here so the commands below share one open connection; Fill leaves an already
            ' open connection open.
            If Connection.State = ConnectionState.Closed Then Connection.Open()
            Dim Cmd As SqlCommand
            ' The cache path is StartupPath\PDF_<JPG_PDF>\<IDebook>.pdf, so each book has one
            ' cached file per JPG_PDF value.
            Dim NamePDF As String = Application.StartupPath & "\PDF_" & JPG_PDF & "\" & IDebook & ".pdf"
            Dim DAdapterDaSua As SqlDataAdapter
            Dim DTableDaSua As DataTable
            ' The PDF is fetched from the database only when the file is missing or DaSua marks it
            ' changed; otherwise the cached file is opened as it is.
            If My.Computer.FileSystem.FileExists(NamePDF) = False Then
                WritePDF(NamePDF)
            Else
                DAdapterDaSua = New SqlDataAdapter("SELECT DaSua FROM NoiDung WHERE IDebook=@IDebook", Connection)
                DAdapterDaSua.SelectCommand.Parameters.AddWithValue("@IDebook", IDebook)
                DTableDaSua = New DataTable()
                DAdapterDaSua.Fill(DTableDaSua)
                ' A non-null DaSua marks the stored PDF as changed. The cached file is rewritten first,
                ' and DaSua is cleared only once that has worked.
                If IsDBNull(DTableDaSua.Rows(0).Item(0)) = False Then
                    WritePDF(NamePDF)
                    If Connection.State = ConnectionState.Closed Then Connection.Open()
                    Dim CmdDaSua As New SqlCommand("UPDATE NoiDung SET DaSua=Null WHERE IDebook=@IDebook", Connection)
                    CmdDaSua.Parameters.AddWithValue("@IDebook", IDebook)
                    CmdDaSua.ExecuteNonQuery()
                End If
            End If
            'Ghi vao nhat ky xem
            Cmd = New SqlCommand("INSERT INTO NhatkyXem (Ngay,IDtaikhoan,IDebook) VALUES (@Ngay,@IDtaikhoan,@IDebook)", Connection)
            Cmd.Parameters.AddWithValue("@Ngay", Date.Today)
            Cmd.Parameters.AddWithValue("@IDtaikhoan", IDtaikhoan)
            Cmd.Parameters.AddWithValue("@IDebook", IDebook)
            ' This adds one log row per opening, dated with today's date only and tied to the
            ' account in IDtaikhoan; if it fails, the Catch skips starting the reader.
            Cmd.ExecuteNonQuery()

            ' Shell with Wait False returns at once.
            Shell("FoxitReader.exe """ & NamePDF & """ -NoRegister -tb 0 -sb 1 -np 0 -pwd PDF_PASSWORD_PLACEHOLDER", AppWinStyle.MinimizedFocus, False)
        Catch
            ThongBao(Err.Description)
        End Try
        ' Outside the Try so the connection is closed and the cursor reset after errors too.
        If Connection.State = ConnectionState.Open Then Connection.Close()
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub WB_DocumentCompleted(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles WB.DocumentCompleted
        ' Runs after every document load, including the first, and reads the href of whatever
        ' element has focus at that moment.
        Dim link As String = sender.Document.ActiveElement.getAttribute("href")
        If link = "" Then Exit Sub 'Click No
        ' Drops the first 12 characters and compares the rest, so an href such as about:blank#XEM
        ' matches while any other tail does not.
        If Mid(link, 13, Len(link) - 12) = "XEM" Then
            Label.Visible = True
            ' Lets the message loop paint the label before View blocks the form.
            Delay(100)
            View()
            Label.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' The cover image is a second way to open the PDF, with the same label and delay as the XEM
    ''' link.
    ''' </summary>
    Private Sub PicBiaSach_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicBiaSach.Click
        Label.Visible = True
        Delay(100)
        View()
        Label.Visible = False
    End Sub

    Private Sub BtCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtCancel.Click
        Me.Close()
    End Sub
End Class
