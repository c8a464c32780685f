Public Class frmshow3

    Private mbln完成 As Boolean

    ''' <summary>
    ''' Fetches frmlu3 into frmshowgethtml3 on load, clears the address, then closes.
    ''' </summary>
    Private Sub frmshow3_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        frmshowgethtml3 = LobDotCn(frmlu3, True)
        frmlu3 = ""
        Me.Dispose()
        Me.Close()
    End Sub

End Class
