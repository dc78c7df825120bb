Partial Public Class Form1
	Inherits System.Windows.Forms.Form
	Public Sub New()
		' The base Form is built first, and the designer-made controls exist only after
		' InitializeComponent returns.
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()

	End Sub

	Protected DTE As Boolean = False
	Protected VCARD As Boolean = False
	Protected Common As Boolean = False
	Protected SuppressChange As Boolean = False

	Protected Const PrefixURL As String = "URL:"
	Protected Const PrefixWeb As String = "http://"
	Protected Const PrefixName As String = "N:"
	Protected Const PrefixEmail As String = "EMAIL:"
	Protected Const PrefixPhone As String = "TEL:"
	Protected Const PrefixText As String = "sms:"
	Protected Const PrefixCompany As String = "ORG:"
	''' <summary>
	''' The job title is stored under the NOTE: label because this set has no separate title label.
	''' </summary>
	Protected Const PrefixPosition As String = "NOTE:"
	Protected Const PrefixMECARD As String = "MECARD:"
	Protected Const PrefixAddress As String = "ADR:"
	Protected Const PrefixMail As String = "mailto:"

	Protected Const ToolTipURL As String = "Enter the URL, for example www.northwind.example"
	''' <summary>
	''' Both phone tooltips show the (___)-___-____ format.
	''' </summary>
	Protected Const ToolTipWork As String = "Enter the phone number to the place of work, (___)-___-____"
	Protected Const ToolTipEmail As String = "Enter the contact email, for example support@northwind.example"
	Protected Const ToolTipText As String = "Enter the phone number for the SMS text, (___)-___-____"
	Protected Const ToolTipFirstName As String = "Enter first name to appear on the VCARD"
	Protected Const ToolTipLastName As String = "Enter last name to appear on the VCARD"
	Protected Const ToolTipPhone As String = "Enter phone number to appear on the VCARD"
	Protected Const ToolTipCompany As String = "Enter name of the company to appear on the VCARD, for example Northwind Inc."
	Protected Const ToolTipPosition As String = "Enter the job title to appear on the VCARD"
	Protected Const ToolTipAddress As String = "Enter the street address to appear on the VCARD, for example 100 Main St. Suite 200"
	Protected Const ToolTipCity As String = "Enter the name of the city to appear on the VCARD, for example Springfield"
	Protected Const ToolTipState As String = "Enter the state abbreviation to appear on the VCARD, for example IL"
	Protected Const ToolTipZIP As String = "Enter the zip code to appear on the VCARD, for example 12345"

	''' <summary>
	''' This flag starts True, unlike the four flags above, which start False.
	''' </summary>
	Protected OnStartUp As Boolean = True

End Class
