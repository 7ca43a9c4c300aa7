''' <summary>
''' Dialog that records the user's choice in TraLoi: Load clears it, and only the OK button sets it
''' True before closing.
''' </summary>
Public Class FrmBaoCao

    Private Sub FrmBaoCao_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TraLoi = False
    End Sub

    Private Sub BtOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtOk.Click
        TraLoi = True
        Me.Close()
    End Sub

    Private Sub BtCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtCancel.Click
        ' Cancel and the window's own close button leave TraLoi False, as Load set it.
        Me.Close()
    End Sub
End Class
