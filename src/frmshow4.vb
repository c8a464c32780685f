Public Class frmshow4

    Private mbln完成 As Boolean

    ''' <summary>
    ''' Fetches frmlu4 into frmshowgethtml4 on load, clears the address, then closes once Show has
    ''' returned.
    ''' </summary>
    Private Sub frmshow4_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.WindowState = FormWindowState.Minimized
        frmshowgethtml4 = LobDotCn(frmlu4, True)
        frmlu4 = ""
        Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
    End Sub

End Class
