Imports System.Drawing.Printing

''' <summary>
''' Chooses the printer for Print Image. cboPrinter lists the installed printers, with the printer
''' passed in selected where it is listed, else the default printer. OK and Cancel set
''' DialogResult.
''' </summary>
Public Class frmPrintersDialog
    Inherits System.Windows.Forms.Form

    Friend WithEvents cboPrinter As New ComboBox()
    Friend WithEvents btnOK As New Button()
    Friend WithEvents btnCancel As New Button()

    Public Sub New(ByVal PrinterToUse As String)
        MyBase.New()
        Me.Text = "Select Printer"
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = FormStartPosition.CenterParent
        Me.ClientSize = New Size(320, 80)
        cboPrinter.SetBounds(12, 12, 296, 24)
        cboPrinter.DropDownStyle = ComboBoxStyle.DropDownList
        For Each name As String In PrinterSettings.InstalledPrinters
            cboPrinter.Items.Add(name)
        Next
        cboPrinter.SelectedItem = PrinterToUse
        If cboPrinter.SelectedIndex < 0 Then cboPrinter.SelectedItem = New PrinterSettings().PrinterName
        btnOK.SetBounds(140, 44, 80, 26)
        btnOK.Text = "OK"
        btnOK.DialogResult = DialogResult.OK
        btnCancel.SetBounds(228, 44, 80, 26)
        btnCancel.Text = "Cancel"
        btnCancel.DialogResult = DialogResult.Cancel
        Me.AcceptButton = btnOK
        Me.CancelButton = btnCancel
        Me.Controls.AddRange(New Control() {cboPrinter, btnOK, btnCancel})
    End Sub
End Class
