' Fills the About form's version label when the form loads.
Imports System.Windows.Forms.Application

Public Class About

    Private Sub About_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The two line breaks leave one blank line between the company name and the version.
        Me.lblVersion.Text = Application.CompanyName & vbCrLf & vbCrLf & "Version " & Application.ProductVersion
    End Sub
End Class
