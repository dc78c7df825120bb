''' <summary>
''' The About box: the product name and version, and a button that closes it.
''' </summary>
Public Class frmAbout
    Inherits System.Windows.Forms.Form

    Friend WithEvents lblProduct As New Label()
    Friend WithEvents btnOK As New Button()

    Public Sub New()
        MyBase.New()
        ' From this program's assembly; Mono's Control.ProductVersion gives 1.0.0.0 for any.
        Me.Text = "About " & Me.ProductName
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = FormStartPosition.CenterParent
        Me.ClientSize = New Size(320, 100)
        lblProduct.SetBounds(12, 12, 296, 40)
        lblProduct.Text = Me.ProductName & vbCrLf & "Version " & FileVersionInfo.GetVersionInfo(GetType(frmAbout).Assembly.Location).ProductVersion
        btnOK.SetBounds(120, 62, 80, 26)
        btnOK.Text = "OK"
        btnOK.DialogResult = DialogResult.OK
        Me.AcceptButton = btnOK
        Me.CancelButton = btnOK
        Me.Controls.AddRange(New Control() {lblProduct, btnOK})
    End Sub
End Class
