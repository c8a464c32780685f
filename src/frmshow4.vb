Public Class frmshow4

    Private mbln完成 As Boolean

    ''' <summary>
    ''' Fetches frmlu4 into frmshowgethtml4 on load, clears the address, then closes.
    ''' </summary>
    Private Sub frmshow4_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        frmshowgethtml4 = LobDotCn(frmlu4, True)
        frmlu4 = ""
        Me.Dispose()
        Me.Close()
    End Sub

End Class
