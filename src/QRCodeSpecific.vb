' A Windows Forms screen that builds the text for a QR code from one of three mutually exclusive
' input groups and keeps a preview image current. The three groups are a free-text box, a set of
' contact fields and four single-purpose common boxes. Combo boxes map their selected text onto
' the barcode control's encoding mode, error correction level and version, and each change is
' followed by a redraw. Every text box's TextChanged handler funnels into
' SetDataAndEraseOtherTextBoxes, which clears the other inputs, records the active group and
' rebuilds Barcode.DataToEncode before redrawing. The SuppressChange flag, set around the clearing
' step, stops the clears from re-entering that work through the cleared boxes' own handlers.
Option Explicit On

Public Class QRCodeSpecific
    Inherits QRCode.CommonImpementation
    ''' <summary>
    ''' Windows Forms needs the UI thread in single-threaded apartment mode; Main runs the default
    ''' instance of this form, which VB supplies when the class name is used as a value, and returns
    ''' when that form closes.
    ''' </summary>
    <STAThread()> _
    Public Shared Overloads Sub Main()
        System.Windows.Forms.Application.Run(QRCodeSpecific)
    End Sub
#Region "Online tutorial"
    Private Sub mnuOnlineTutorial_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuOnlineTutorial.Click
        ' Hands the tutorial address, a fixed prompt text and two empty strings to the shared
        ' ProcessURL helper; nothing on this form is changed here.
        CommonImpementation.ProcessURL("http://www.barcodevendor.example/generator/qr-code.html#Tutorial", "Please open", "", "")
    End Sub
#End Region
#Region "Version enabling"
    ''' <summary>
    ''' Maps the combo's display text onto the encoding-mode enum. The three tests are independent,
    ''' so text matching none of them leaves the current mode as it was, and the preview is still
    ''' redrawn.
    ''' </summary>
    Private Sub cboEncodingMode_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboEncodingMode.SelectedIndexChanged
        If Me.cboEncodingMode.SelectedItem.ToString = "BYTE" Then Me.Barcode.EncodingMode = IDAutomation.Windows.Forms.QRCodeBarcode.EncodingModes.Byte
        If Me.cboEncodingMode.SelectedItem.ToString = "NUMERIC" Then Me.Barcode.EncodingMode = IDAutomation.Windows.Forms.QRCodeBarcode.EncodingModes.Numeric
        If Me.cboEncodingMode.SelectedItem.ToString = "ALPHANUMERIC" Then Me.Barcode.EncodingMode = IDAutomation.Windows.Forms.QRCodeBarcode.EncodingModes.Alphanumeric
        PicBox.Image = getImage()
    End Sub
    ''' <summary>
    ''' Same pattern for the error correction level: only the texts M, L, H and Q are recognised,
    ''' and any other text keeps the previous level.
    ''' </summary>
    Private Sub cboErrorCorrectionLevel_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboErrorCorrectionLevel.SelectedIndexChanged
        If Me.cboErrorCorrectionLevel.SelectedItem.ToString = "M" Then Me.Barcode.ErrorCorrection = IDAutomation.Windows.Forms.QRCodeBarcode.ErrorCorrectionLevels.M
        If Me.cboErrorCorrectionLevel.SelectedItem.ToString = "L" Then Me.Barcode.ErrorCorrection = IDAutomation.Windows.Forms.QRCodeBarcode.ErrorCorrectionLevels.L
        If Me.cboErrorCorrectionLevel.SelectedItem.ToString = "H" Then Me.Barcode.ErrorCorrection = IDAutomation.Windows.Forms.QRCodeBarcode.ErrorCorrectionLevels.H
        If Me.cboErrorCorrectionLevel.SelectedItem.ToString = "Q" Then Me.Barcode.ErrorCorrection = IDAutomation.Windows.Forms.QRCodeBarcode.ErrorCorrectionLevels.Q
        PicBox.Image = getImage()
    End Sub
    ''' <summary>
    ''' Each entry's text, Auto or V01 to V40 with the leading zero, selects the enum member of the
    ''' same name; all 41 tests run on every change, at most one can match, and a non-matching entry
    ''' leaves Version unchanged before the redraw.
    ''' </summary>
    Private Sub cboVersions_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboVersions.SelectedIndexChanged
        If Me.cboVersions.SelectedItem.ToString = "Auto" Then Me.Barcode.Version = IDAutomation.Windows.Forms.QRCodeBarcode.Versions.Auto
        If Me.cboVersions.SelectedItem.ToString = "V01" Then Me.Barcode.Version = IDAutomation.Windows.Forms.QRCodeBarcode.Versions.V01
        If Me.cboVersions.SelectedItem.ToString = "V02" Then Me.Barcode.Version = IDAutomation.Windows.Forms.QRCodeBarcode.Versions.V02
        If Me.cboVersions.SelectedItem.ToString = "V03" Then Me.Barcode.Version = IDAutomation.Windows.Forms.QRCodeBarcode.Versions.V03
        If Me.cboVersions.SelectedItem.ToString = "V04" Then Me.Barcode.Version = IDAutomation.Windows.Forms.QRCodeBarcode.Versions.V04
        If Me.cboVersions.SelectedItem.ToString = "V05" Then Me.Barcode.Version = IDAutomation.Windows.Forms.QRCodeBarcode.Versions.V05
        If Me.cboVersions.SelectedItem.ToString = "V06" Then Me.Barcode.Version = IDAutomation.Windows.Forms.QRCodeBarcode.Versions.V06
        If Me.cboVersions.SelectedItem.ToString = "V07" Then Me.Barcode.Version = IDAutomation.Windows.Forms.QRCodeBarcode.Versions.V07
        If Me.cboVersions.SelectedItem.ToString = "V08" Then Me.Barcode.Version = IDAutomation.Windows.Forms.QRCodeBarcode.Versions.V08
        If Me.cboVersions.SelectedItem.ToString = "V09" Then Me.Barcode.Version = IDAutomation.Windows.Forms.QRCodeBarcode.Versions.V09
        If Me.cboVersions.SelectedItem.ToString = "V10" Then Me.Barcode.Version = IDAutomation.Windows.Forms.QRCodeBarcode.Versions.V10
        If Me.cboVersions.SelectedItem.ToString = "V11" Then Me.Barcode.Version = IDAutomation.Windows.Forms.QRCodeBarcode.Versions.V11
        If Me.cboVersions.SelectedItem.ToString = "V12" Then Me.Barcode.Version = IDAutomation.Windows.Forms.QRCodeBarcode.Versions.V12
        If Me.cboVersions.SelectedItem.ToString = "V13" Then Me.Barcode.Version = IDAutomation.Windows.Forms.QRCodeBarcode.Versions.V13
        If Me.cboVersions.SelectedItem.ToString = "V14" Then Me.Barcode.Version = IDAutomation.Windows.Forms.QRCodeBarcode.Versions.V14
        If Me.cboVersions.SelectedItem.ToString = "V15" Then Me.Barcode.Version = IDAutomation.Windows.Forms.QRCodeBarcode.Versions.V15
        If Me.cboVersions.SelectedItem.ToString = "V16" Then Me.Barcode.Version = IDAutomation.Windows.Forms.QRCodeBarcode.Versions.V16
        If Me.cboVersions.SelectedItem.ToString = "V17" Then Me.Barcode.Version = IDAutomation.Windows.Forms.QRCodeBarcode.Versions.V17
        If Me.cboVersions.SelectedItem.ToString = "V18" Then Me.Barcode.Version = IDAutomation.Windows.Forms.QRCodeBarcode.Versions.V18
        If Me.cboVersions.SelectedItem.ToString = "V19" Then Me.Barcode.Version = IDAutomation.Windows.Forms.QRCodeBarcode.Versions.V19
        If Me.cboVersions.SelectedItem.ToString = "V20" Then Me.Barcode.Version = IDAutomation.Windows.Forms.QRCodeBarcode.Versions.V20
        If Me.cboVersions.SelectedItem.ToString = "V21" Then Me.Barcode.Version = IDAutomation.Windows.Forms.QRCodeBarcode.Versions.V21
        If Me.cboVersions.SelectedItem.ToString = "V22" Then Me.Barcode.Version = IDAutomation.Windows.Forms.QRCodeBarcode.Versions.V22
        If Me.cboVersions.SelectedItem.ToString = "V23" Then Me.Barcode.Version = IDAutomation.Windows.Forms.QRCodeBarcode.Versions.V23
        If Me.cboVersions.SelectedItem.ToString = "V24" Then Me.Barcode.Version = IDAutomation.Windows.Forms.QRCodeBarcode.Versions.V24
        If Me.cboVersions.SelectedItem.ToString = "V25" Then Me.Barcode.Version = IDAutomation.Windows.Forms.QRCodeBarcode.Versions.V25
        If Me.cboVersions.SelectedItem.ToString = "V26" Then Me.Barcode.Version = IDAutomation.Windows.Forms.QRCodeBarcode.Versions.V26
        If Me.cboVersions.SelectedItem.ToString = "V27" Then Me.Barcode.Version = IDAutomation.Windows.Forms.QRCodeBarcode.Versions.V27
        If Me.cboVersions.SelectedItem.ToString = "V28" Then Me.Barcode.Version = IDAutomation.Windows.Forms.QRCodeBarcode.Versions.V28
        If Me.cboVersions.SelectedItem.ToString = "V29" Then Me.Barcode.Version = IDAutomation.Windows.Forms.QRCodeBarcode.Versions.V29
        If Me.cboVersions.SelectedItem.ToString = "V30" Then Me.Barcode.Version = IDAutomation.Windows.Forms.QRCodeBarcode.Versions.V30
        If Me.cboVersions.SelectedItem.ToString = "V31" Then Me.Barcode.Version = IDAutomation.Windows.Forms.QRCodeBarcode.Versions.V31
        If Me.cboVersions.SelectedItem.ToString = "V32" Then Me.Barcode.Version = IDAutomation.Windows.Forms.QRCodeBarcode.Versions.V32
        If Me.cboVersions.SelectedItem.ToString = "V33" Then Me.Barcode.Version = IDAutomation.Windows.Forms.QRCodeBarcode.Versions.V33
        If Me.cboVersions.SelectedItem.ToString = "V34" Then Me.Barcode.Version = IDAutomation.Windows.Forms.QRCodeBarcode.Versions.V34
        If Me.cboVersions.SelectedItem.ToString = "V35" Then Me.Barcode.Version = IDAutomation.Windows.Forms.QRCodeBarcode.Versions.V35
        If Me.cboVersions.SelectedItem.ToString = "V36" Then Me.Barcode.Version = IDAutomation.Windows.Forms.QRCodeBarcode.Versions.V36
        If Me.cboVersions.SelectedItem.ToString = "V37" Then Me.Barcode.Version = IDAutomation.Windows.Forms.QRCodeBarcode.Versions.V37
        If Me.cboVersions.SelectedItem.ToString = "V38" Then Me.Barcode.Version = IDAutomation.Windows.Forms.QRCodeBarcode.Versions.V38
        If Me.cboVersions.SelectedItem.ToString = "V39" Then Me.Barcode.Version = IDAutomation.Windows.Forms.QRCodeBarcode.Versions.V39
        If Me.cboVersions.SelectedItem.ToString = "V40" Then Me.Barcode.Version = IDAutomation.Windows.Forms.QRCodeBarcode.Versions.V40
        PicBox.Image = getImage()
    End Sub
#End Region
#Region "Textbox handle"
    ''' <summary>
    ''' Single entry point for every text box in the three groups. When SuppressChange is False it
    ''' clears the other inputs first, then records the active group, then rebuilds DataToEncode;
    ''' building last means the cleared boxes no longer contribute. Clearing re-enters this method
    ''' through the cleared boxes' TextChanged handlers, and the flag makes those nested calls skip
    ''' straight to the redraw.
    ''' </summary>
    Private Sub SetDataAndEraseOtherTextBoxes(ByVal DataSwitch As Enums.TextBoxes, ByVal TextBoxName As String)
        If Not SuppressChange Then
            DeleteOtherTextBoxes(DataSwitch, TextBoxName)
            setDataStatus(DataSwitch)
            setDataToEncode(DataSwitch)
        End If
        ' Outside the guard, so nested calls made during clearing also redraw; the outer call's
        ' redraw runs last and shows the final data.
        PicBox.Image = getImage()
    End Sub
#Region "Set proper status "
    ''' <summary>
    ''' Leaves exactly one of the three flags True for the group passed in; a value outside the
    ''' three cases leaves all flags as they were.
    ''' </summary>
    Private Sub setDataStatus(ByVal DataStatus As Enums.TextBoxes)
        Select Case DataStatus
            Case Enums.TextBoxes.Common
                VCARD = False
                Common = True
                DTE = False
            Case Enums.TextBoxes.DTE
                VCARD = False
                Common = False
                DTE = True
            Case Enums.TextBoxes.VCARD
                VCARD = True
                Common = False
                DTE = False
        End Select
    End Sub
#End Region
#Region "Delete other textboxes"
    ''' <summary>
    ''' Clears every input outside the active group while SuppressChange is True, so the TextChanged
    ''' events raised by the clears do not erase or re-encode in turn. The DTE case keeps the
    ''' free-text box, the VCARD case keeps all contact fields, and the Common case also clears the
    ''' other common boxes, so only one of them holds data at a time.
    ''' </summary>
    Private Sub DeleteOtherTextBoxes(ByVal TextBoxesToEmpty As Enums.TextBoxes, ByVal TextBoxName As String)
        Select Case TextBoxesToEmpty
            Case Enums.TextBoxes.VCARD
                SuppressChange = True
                Me.txtDataToEncode.Clear()
                clearCommonTabTextBoxes()
                ' Reset right after clearing; leaving it True would make every later keystroke
                ' skip encoding and only redraw.
                SuppressChange = False
            Case Enums.TextBoxes.DTE
                SuppressChange = True
                clearVCARDTextBoxes()
                clearCommonTabTextBoxes()
                SuppressChange = False
            Case Enums.TextBoxes.Common
                SuppressChange = True
                Me.txtDataToEncode.Clear()
                clearVCARDTextBoxes()
                DeleteOtherCommonTextBoxes(TextBoxName)
                SuppressChange = False
        End Select
    End Sub
    ''' <summary>
    ''' Empties all eleven contact fields; it is only called with SuppressChange set, so the
    ''' handlers these clears can fire just redraw.
    ''' </summary>
    Private Sub clearVCARDTextBoxes()
        Me.tbZip.Clear()
        Me.tbAddress.Clear()
        Me.tbState.Clear()
        Me.tbCity.Clear()
        Me.tbWebsite.Clear()
        Me.tbEmail.Clear()
        Me.tbWorkNumber.Clear()
        Me.tbPosition.Clear()
        Me.tbCompany.Clear()
        Me.tbLastName.Clear()
        Me.tbFirstName.Clear()
    End Sub
    ''' <summary>
    ''' Empties the four common boxes, used when the free-text or contact group becomes active.
    ''' </summary>
    Private Sub clearCommonTabTextBoxes()
        Me.tbWorkNumberCm.Clear()
        Me.tbTextCm.Clear()
        Me.tbEmailCm.Clear()
        Me.tbWebsiteCm.Clear()
    End Sub
    ''' <summary>
    ''' Clears the three common boxes other than the one named, so typing in one replaces whatever
    ''' was in another; a name matching none of the four clears nothing.
    ''' </summary>
    Private Sub DeleteOtherCommonTextBoxes(ByVal textBoxName As String)
        Select Case textBoxName
            Case tbWorkNumberCm.Name
                Me.tbTextCm.Clear()
                Me.tbEmailCm.Clear()
                Me.tbWebsiteCm.Clear()
            Case tbTextCm.Name
                Me.tbWorkNumberCm.Clear()
                Me.tbEmailCm.Clear()
                Me.tbWebsiteCm.Clear()
            Case tbEmailCm.Name
                Me.tbWorkNumberCm.Clear()
                Me.tbTextCm.Clear()
                Me.tbWebsiteCm.Clear()
            Case tbWebsiteCm.Name
                Me.tbWorkNumberCm.Clear()
                Me.tbTextCm.Clear()
                Me.tbEmailCm.Clear()
        End Select
    End Sub
#End Region
#Region "Encode Data"
    ''' <summary>
    ''' Builds the barcode text from the active group only. sTemp starts empty, so a group value
    ''' with no case assigns an empty string to DataToEncode.
    ''' </summary>
    Private Sub setDataToEncode(ByVal TextBoxType As Enums.TextBoxes)
        Dim sTemp As String = ""
        Select Case TextBoxType
            Case Enums.TextBoxes.DTE
                sTemp = sTemp & Me.txtDataToEncode.Text
            Case Enums.TextBoxes.Common
                ' Emptiness is tested on the untrimmed text while the value is trimmed, so a box
                ' holding only spaces still adds its prefix followed by nothing. Reached through
                ' SetDataAndEraseOtherTextBoxes, the other common boxes have just been cleared, so
                ' the result is one prefix and one value, e.g. PrefixText followed by the trimmed
                ' text.
                If Not Me.tbTextCm.Text = "" Then sTemp = sTemp & PrefixText & Trim(Me.tbTextCm.Text)
                If Not Me.tbEmailCm.Text = "" Then sTemp = sTemp & PrefixMail & Trim(Me.tbEmailCm.Text)
                If Not Me.tbWorkNumberCm.Text = "" Then sTemp = sTemp & PrefixPhone & Trim(Me.tbWorkNumberCm.Text)
                If Not Me.tbWebsiteCm.Text = "" Then
                    ' The first seven characters are compared with PrefixWeb; when they differ
                    ' PrefixWeb is prepended to the trimmed entry, and when they match the trimmed
                    ' entry is used without adding it.
                    If Mid(Me.tbWebsiteCm.Text, 1, 7) <> PrefixWeb Then
                        sTemp = sTemp & PrefixWeb & Trim(Me.tbWebsiteCm.Text)
                    Else
                        sTemp = sTemp & Trim(Me.tbWebsiteCm.Text)
                    End If
                End If
            Case Enums.TextBoxes.VCARD
                ' Contact data always starts with PrefixMECARD, even when every contact box is
                ' empty, and each present field is appended as its prefix, the trimmed value and a
                ' semicolon.
                sTemp = PrefixMECARD
                ' PrefixName is written once if either name exists; the branches below then emit
                ' Last,First; when both are present or the single name otherwise, e.g. last Lee
                ' and first Ann give Lee,Ann; while first name Ann alone gives Ann;.
                If Not Me.tbFirstName.Text = "" Or Not Me.tbLastName.Text = "" Then sTemp = sTemp & PrefixName
                If Not Me.tbFirstName.Text = "" And Not Me.tbLastName.Text = "" Then 'Checks both first name and last name present
                    sTemp = sTemp & Trim(Me.tbLastName.Text) & "," & Trim(Me.tbFirstName.Text) & ";" 'Last Name,first name;
                ElseIf Not Me.tbLastName.Text = "" Then 'Checks if last name present
                    sTemp = sTemp & Trim(Me.tbLastName.Text) & ";" 'Last Name;
                ElseIf Not Me.tbFirstName.Text = "" Then 'check if First name present
                    sTemp = sTemp & Trim(Me.tbFirstName.Text) & ";" 'First Name;
                End If
                If Not Me.tbCompany.Text = "" Then sTemp = sTemp & PrefixCompany & Trim(Me.tbCompany.Text) & ";" 'ORG:Company;
                If Not Me.tbPosition.Text = "" Then sTemp = sTemp & PrefixPosition & Trim(Me.tbPosition.Text) & ";" 'NOTE:Job Title;
                If Not Me.tbWorkNumber.Text = "" Then sTemp = sTemp & PrefixPhone & Trim(Me.tbWorkNumber.Text) & ";" 'TEL:Work Phone Number
                If Not Me.tbEmail.Text = "" Then sTemp = sTemp & PrefixEmail & Trim(Me.tbEmail.Text) & ";" 'EMAIL[;WORK]:Emailaddress(space for carkiage return, and then next line could be work)
                If Not Me.tbWebsite.Text = "" Then
                    If Mid(Me.tbWebsite.Text, 1, 7) <> PrefixWeb Then
                        sTemp = sTemp & "URL:http://" & Trim(Me.tbWebsite.Text) & ";" 'URL[;TYPE]:webaddress
                    Else
                        sTemp = sTemp & PrefixURL & Trim(Me.tbWebsite.Text) & ";" 'URL[;TYPE]:webaddress
                    End If
                End If
                ' The address is one field: PrefixAddress opens it when any of the four parts
                ' exists, the parts follow in the order street, city, state, zip, and the closing
                ' test below adds a single semicolon. For example 1 Main, Rome, NY and 10001
                ' become 1 Main,Rome,NY 10001; after the prefix, with commas after street and city
                ' and a space after state.
                If Not Me.tbAddress.Text = "" Or Not Me.tbCity.Text = "" Or Not Me.tbState.Text = "" Or Not Me.tbZip.Text = "" Then sTemp = sTemp & PrefixAddress 'Check for address present
                If Not Me.tbAddress.Text = "" Then sTemp = sTemp & Trim(Me.tbAddress.Text) & ","
                If Not Me.tbCity.Text = "" Then sTemp = sTemp & Trim(Me.tbCity.Text) & ","
                If Not Me.tbState.Text = "" Then sTemp = sTemp & Trim(Me.tbState.Text) & " "
                If Not Me.tbZip.Text = "" Then sTemp = sTemp & Trim(Me.tbZip.Text)
                If Not Me.tbAddress.Text = "" Or Not Me.tbCity.Text = "" Or Not Me.tbState.Text = "" Or Not Me.tbZip.Text = "" Then sTemp = sTemp & ";"
        End Select
        ' Always assigned, replacing any previous data; the redraw in
        ' SetDataAndEraseOtherTextBoxes picks it up.
        Me.Barcode.DataToEncode = sTemp
    End Sub
#End Region
    ''' <summary>
    ''' Free-text box: marks the DTE group, which wipes the contact and common boxes but keeps this
    ''' one.
    ''' </summary>
    Private Sub txtDatatoEncode_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDataToEncode.TextChanged
        SetDataAndEraseOtherTextBoxes(Enums.TextBoxes.DTE, txtDataToEncode.Name)
    End Sub
    ''' <summary>
    ''' Each contact field reports the VCARD group; the name argument is not used for this group,
    ''' since all contact boxes are kept and re-read together.
    ''' </summary>
    Private Sub tbFirstName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbFirstName.TextChanged
        SetDataAndEraseOtherTextBoxes(Enums.TextBoxes.VCARD, tbFirstName.Name)
    End Sub
    Private Sub tbLastName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbLastName.TextChanged
        SetDataAndEraseOtherTextBoxes(Enums.TextBoxes.VCARD, tbLastName.Name)
    End Sub
    Private Sub tbCompany_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbCompany.TextChanged
        SetDataAndEraseOtherTextBoxes(Enums.TextBoxes.VCARD, tbCompany.Name)
    End Sub
    Private Sub tbPosition_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbPosition.TextChanged
        SetDataAndEraseOtherTextBoxes(Enums.TextBoxes.VCARD, tbPosition.Name)
    End Sub
    Private Sub tbWorkNumber_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbWorkNumber.TextChanged
        SetDataAndEraseOtherTextBoxes(Enums.TextBoxes.VCARD, tbWorkNumber.Name)
    End Sub
    Private Sub tbEmail_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbEmail.TextChanged
        SetDataAndEraseOtherTextBoxes(Enums.TextBoxes.VCARD, tbEmail.Name)
    End Sub
    Private Sub tbWebsite_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbWebsite.TextChanged
        SetDataAndEraseOtherTextBoxes(Enums.TextBoxes.VCARD, tbWebsite.Name)
    End Sub
    Private Sub tbCity_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbCity.TextChanged
        SetDataAndEraseOtherTextBoxes(Enums.TextBoxes.VCARD, tbCity.Name)
    End Sub
    Private Sub tbState_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbState.TextChanged
        SetDataAndEraseOtherTextBoxes(Enums.TextBoxes.VCARD, tbState.Name)
    End Sub
    Private Sub tbZip_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbZip.TextChanged
        SetDataAndEraseOtherTextBoxes(Enums.TextBoxes.VCARD, tbZip.Name)
    End Sub
    Private Sub tbAddress_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbAddress.TextChanged
        SetDataAndEraseOtherTextBoxes(Enums.TextBoxes.VCARD, tbAddress.Name)
    End Sub
    ''' <summary>
    ''' Each common box passes its own Name, which DeleteOtherCommonTextBoxes uses to decide which
    ''' of the four boxes keeps its text.
    ''' </summary>
    Private Sub tbWorkNumberCm_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbWorkNumberCm.TextChanged
        SetDataAndEraseOtherTextBoxes(Enums.TextBoxes.Common, tbWorkNumberCm.Name)
    End Sub
    Private Sub tbEmailCm_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbEmailCm.TextChanged
        SetDataAndEraseOtherTextBoxes(Enums.TextBoxes.Common, tbEmailCm.Name)
    End Sub
    Private Sub tbTextCm_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbTextCm.TextChanged
        SetDataAndEraseOtherTextBoxes(Enums.TextBoxes.Common, tbTextCm.Name)
    End Sub
    Private Sub tbWebsiteCm_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbWebsiteCm.TextChanged
        SetDataAndEraseOtherTextBoxes(Enums.TextBoxes.Common, tbWebsiteCm.Name)
    End Sub
#End Region
End Class
