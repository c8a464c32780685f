Public Class frmshow3

    Private mbln完成 As Boolean

    ''' <summary>
    ''' Fetches frmlu3 into frmshowgethtml3 on load, clears the address, then closes once Show has
    ''' returned.
    ''' </summary>
    Private Sub frmshow3_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.WindowState = FormWindowState.Minimized
        frmshowgethtml3 = LobDotCn(frmlu3, True)
        frmlu3 = ""
        Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
    End Sub

End Class
