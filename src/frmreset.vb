' Derives a machine code from the disk drive signature via WMI on load and checks a registration
' code against it. Register recomputes the expected code with cla3DES and saves the entered code
' through CIniAccess only on a match. The two links open web pages.
Imports System.Management
Public Class frmreset

    Private Sub frmreset_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim disksignature As UInt32
        Dim MOS As New ManagementObjectSearcher("SELECT * FROM Win32_DiskDrive")
        Dim MO As ManagementObject
        ' Each drive overwrites the value, so the last one enumerated wins, and with no drives it
        ' stays 0.
        For Each MO In MOS.Get()
            disksignature = CUInt(MO("signature"))
        Next
        txt机器码.Text = disksignature.ToString()
    End Sub
    Private Sub btn注册_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn注册.Click
        Dim Acls_3DES As New cla3DES
        ' The expected code is the 3DES encryption of the trimmed machine code under Acst_通行密码.
        If Me.txt注册码.Text.Trim <> Acls_3DES.DES3Encrypt(Me.txt机器码.Text.Trim, Acst_通行密码) Then
            MsgBox("注册码不正确,请联系星光客服,手机:13800000000,QQ:10000" + Chr(13) + Chr(10) + "试用版每次只能搜索10条资料!", MsgBoxStyle.Information, "错误")
            Exit Sub
        End If
        Dim Acls_INIWrite As New CIniAccess
        ' Saved under section system, key Encrypt, and reached only after the match above.
        Call Acls_INIWrite.INIWrite(Astr_system, "system", "Encrypt", Me.txt注册码.Text.Trim)
        MsgBox("注册成功,恭喜您成为星光软件正式版用户!请重新启动软件", MsgBoxStyle.Information, "提示")
    End Sub
    Private Sub btn取消_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn取消.Click
        Me.Close()
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Me.LinkLabel1.LinkVisited = True
        System.Diagnostics.Process.Start("http://www.vendor-site.example")
    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        Me.LinkLabel2.LinkVisited = True
        System.Diagnostics.Process.Start("http://soft.download-site.example")
    End Sub

End Class
