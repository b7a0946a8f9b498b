' Fills the labels with the product name and version on load, opens a web page through the shell
' when the link is clicked, and passes clicks on Label4 and btnEnterCode to
' updater.CheckVersionAsync and helper.EnterDonationKey.
Imports System.Runtime.InteropServices

Public Class about

    Private Const SW_SHOWNORMAL As Int32 = 1

    ''' <summary>
    ''' Auto lets the marshaler pick the ANSI or Unicode ShellExecute entry point and string
    ''' encoding for the platform.
    ''' </summary>
    Private Declare Auto Function ShellExecute Lib "shell32.dll" ( _
    ByVal hWnd As IntPtr, _
    ByVal lpOperation As String, _
    ByVal lpFile As String, _
    ByVal lpParameters As String, _
    ByVal lpDirectory As String, _
    ByVal nShowCmd As Int32) As Int32

    Private Sub about_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Label1.Text = Application.ProductName
        Label2.Text = Application.ProductVersion
    End Sub

    Private Sub Label4_Click(sender As Object, e As EventArgs)
        Me.Close()
    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' The "open" verb on a URL starts the system's default handler; the return code is
        ' ignored, so a failed launch goes unreported.
        ShellExecute(Me.Handle, "open", "https://www.sample-author.example", Nothing, Nothing, SW_SHOWNORMAL)
    End Sub

    Private Sub Label4_Click_1(sender As Object, e As EventArgs) Handles Label4.Click
        updater.CheckVersionAsync()
    End Sub

    Private Sub btnEnterCode_Click(sender As Object, e As EventArgs) Handles btnEnterCode.Click
        helper.EnterDonationKey()
    End Sub

End Class
