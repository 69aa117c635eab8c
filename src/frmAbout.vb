Option Compare Binary
Option Explicit On
Option Strict On

Public Class frmAbout

    ''' <summary>
    ''' Replaces the designer placeholder texts. The title reuses the product label, so that label
    ''' must be filled before Me.Text is set.
    ''' </summary>
    Private Sub frmAbout_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Show the product name and version
        Me.lblProductInfo.Text = Application.ProductName & " v" & Application.ProductVersion

        ' Set the form title based on the product name and version
        Me.Text = "About " & Me.lblProductInfo.Text

        ' Show the copyright message set in Assembly Information under Project Properties
        Me.lblCopyright.Text = My.Application.Info.Copyright
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Me.Close()
    End Sub
End Class
