' Declares the controls of a Windows Forms options form as Friend WithEvents fields, so that
' handlers in this class can bind to them with Handles clauses and other code in the same assembly
' can reach them. Eleven TabPage fields pair by name with eleven GroupBox fields prefixed gb, one
' for each settings area. A second, standard TabControl adds four more TabPage fields of its own.
' Apart from the components container, only one field is not a control.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmoptio3
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Of the two tab-control fields, this is the only one not of the standard TabControl type.
    ''' Because every control field here is WithEvents, assigning a new instance to a field detaches
    ''' Handles-clause handlers from the old control and attaches them to the new one.
    ''' </summary>
    Friend WithEvents DotNetBarTabcontrol1 As DotNetBarTabcontrol
    Friend WithEvents Uznemumarekviziti As TabPage
    Friend WithEvents Strukturvienibas As TabPage
    Friend WithEvents Sistema As TabPage
    Friend WithEvents Datuapmaina As TabPage
    Friend WithEvents Pavadzimes As TabPage
    Friend WithEvents Banka As TabPage
    Friend WithEvents Parejiedati As TabPage
    Friend WithEvents Druka As TabPage
    Friend WithEvents Aploksne As TabPage
    Friend WithEvents Noliktava As TabPage
    ''' <summary>
    ''' Each gb GroupBox shares its suffix with a TabPage field above, such as gbUznemumarekviziti
    ''' with Uznemumarekviziti. The compiler does not enforce this pairing, so renaming one side of
    ''' a pair does not rename the other.
    ''' </summary>
    Friend WithEvents gbUznemumarekviziti As GroupBox
    Friend WithEvents Label74 As Label
    Friend WithEvents Label61 As Label
    Friend WithEvents Label31 As Label
    Friend WithEvents Label30 As Label
    Friend WithEvents Label20 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents Label26 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents gbStrukturvienibas As GroupBox
    Friend WithEvents Command2 As Button
    Friend WithEvents Command1 As Button
    Friend WithEvents gbSistema As GroupBox
    Friend WithEvents Button4 As Button
    Friend WithEvents Label55 As Label
    Friend WithEvents Label54 As Label
    Friend WithEvents Label53 As Label
    Friend WithEvents Label52 As Label
    Friend WithEvents Button1 As Button
    Friend WithEvents Label45 As Label
    Friend WithEvents Label49 As Label
    Friend WithEvents gbPavadzimes As GroupBox
    ''' <summary>
    ''' Unlike DotNetBarTabcontrol1, this is the standard WinForms TabControl. The TabPage fields
    ''' tbVisasPavadzimes, tbPavadzime1, tbPavadzime1_2 and tbPavadzime3 are declared alongside it.
    ''' </summary>
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents tbVisasPavadzimes As TabPage
    ''' <summary>
    ''' Any Handles clause or code reference must spell this long underscored name exactly, so
    ''' renaming the field means updating each of those references.
    ''' </summary>
    Friend WithEvents CB_NolPav_Bridin_Par_Neg_Atlikumu As ComboBox
    Friend WithEvents Label41 As Label
    Friend WithEvents Label14 As Label
    Friend WithEvents Label56 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents _Label21_0 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents Label37 As Label
    Friend WithEvents tbPavadzime1 As TabPage
    Friend WithEvents Label68 As Label
    Friend WithEvents Button7 As Button
    Friend WithEvents Label67 As Label
    Friend WithEvents Label66 As Label
    Friend WithEvents tbPavadzime1_2 As TabPage
    Friend WithEvents Button2 As Button
    Friend WithEvents Button3 As Button
    Friend WithEvents Label50 As Label
    Friend WithEvents tbPavadzime3 As TabPage
    Friend WithEvents TextBoxBankaTeksts As TextBox
    Friend WithEvents TextBoxTitulTeksts As TextBox
    Friend WithEvents Label64 As Label
    Friend WithEvents Label63 As Label
    Friend WithEvents Label32 As Label
    Friend WithEvents Button5 As Button
    Friend WithEvents Button6 As Button
    Friend WithEvents gbBanka As GroupBox
    Friend WithEvents Frame2 As GroupBox
    Friend WithEvents Label13 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents Label23 As Label
    Friend WithEvents Label25 As Label
    Friend WithEvents ComboBox1 As ComboBox
    Friend WithEvents Label28 As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents gbParejieDati As GroupBox
    Friend WithEvents CheckBox2 As CheckBox
    Friend WithEvents Label16 As Label
    Friend WithEvents Label43 As Label
    Friend WithEvents Label21 As Label
    Friend WithEvents ComboBox2 As ComboBox
    Friend WithEvents Label42 As Label
    Friend WithEvents DateTimePicker1 As DateTimePicker
    Friend WithEvents Label19 As Label
    Friend WithEvents Label18 As Label
    Friend WithEvents Label17 As Label
    Friend WithEvents Label39 As Label
    Friend WithEvents Label33 As Label
    Friend WithEvents Label22 As Label
    Friend WithEvents gbDruka As GroupBox
    Friend WithEvents TBEpastaSubject As TextBox
    Friend WithEvents Label65 As Label
    Friend WithEvents CheckBox4 As CheckBox
    Friend WithEvents Label44 As Label
    Friend WithEvents ComboBox7 As ComboBox
    Friend WithEvents Label27 As Label
    Friend WithEvents Label38 As Label
    Friend WithEvents TextBox9 As TextBox
    Friend WithEvents Label36 As Label
    Friend WithEvents Label51 As Label
    Friend WithEvents Label35 As Label
    Friend WithEvents TextBox8 As TextBox
    Friend WithEvents Label34 As Label
    Friend WithEvents Label29 As Label
    Friend WithEvents TextBox4 As TextBox
    Friend WithEvents TextBox7 As TextBox
    Friend WithEvents TextBox5 As TextBox
    Friend WithEvents TextBox6 As TextBox
    Friend WithEvents gbAploksne As GroupBox
    ''' <summary>
    ''' WinForms clears the other radio buttons only among those in the same parent container.
    ''' Moving one of these five into a different container therefore lets it be checked together
    ''' with the rest.
    ''' </summary>
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents RadioButton5 As RadioButton
    Friend WithEvents RadioButton4 As RadioButton
    Friend WithEvents RadioButton3 As RadioButton
    Friend WithEvents RadioButton2 As RadioButton
    Friend WithEvents RadioButton1 As RadioButton
    Friend WithEvents Label58 As Label
    Friend WithEvents Label57 As Label
    Friend WithEvents ComboBox3 As ComboBox
    Friend WithEvents Label62 As Label
    Friend WithEvents gbNoliktava As GroupBox
    Friend WithEvents Label69 As Label
    Friend WithEvents ComboBox5 As ComboBox
    Friend WithEvents gbDatuApmaina As GroupBox
    Friend WithEvents TableLayoutPanel2 As TableLayoutPanel
    Friend WithEvents Label76 As Label
    Friend WithEvents Label77 As Label
    Friend WithEvents Label78 As Label
    Friend WithEvents Label79 As Label
    Friend WithEvents Label80 As Label
    ''' <summary>
    ''' As a ComboBox, this control either allows free text or restricts the user to listed items,
    ''' depending on its DropDownStyle property.
    ''' </summary>
    Friend WithEvents cbTelemaServisaAdrese As ComboBox
    Friend WithEvents tbTelemaKlientaAtslega As TextBox
    Friend WithEvents tbTelemaKlientaID As TextBox
    Friend WithEvents Label72 As Label
    Friend WithEvents tb_VIDEDSAPICertificate As TextBox
    Friend WithEvents Rezerveskopijas As TabPage
    Friend WithEvents gbRezervesKopijas As GroupBox
    ''' <summary>
    ''' VB identifiers may contain non-ASCII letters such as ē, and every reference to this field
    ''' must use that same character.
    ''' </summary>
    Friend WithEvents BTN_Mapi_Dzēst As Button
    ''' <summary>
    ''' Because this is a plain TextBox, whatever is typed here is unchecked text until code that
    ''' reads it validates it.
    ''' </summary>
    Friend WithEvents TXTBFailaAdreseuzDBrezervesVietu As TextBox
    Friend WithEvents BTN_Mape As Button
    Friend WithEvents Label59 As Label
    Friend WithEvents Label60 As Label
    ''' <summary>
    ''' This HTML editor control is the only field declared with its full namespace rather than a
    ''' short type name.
    ''' </summary>
    Friend WithEvents MstHtmlEditor1 As BaiqiSoft.HtmlEditorControl.MstHtmlEditor
    ''' <summary>
    ''' btn_LoadCertificate and btn_ClearCertificate sit next to the certificate TextBox fields
    ''' tb_VIDEDSAPICertificate, tb_VIDEDSCertificateDate and tb_VIDEDScertificate_User.
    ''' </summary>
    Friend WithEvents btn_LoadCertificate As Button
    ''' <summary>
    ''' The certificate date is held in a TextBox, not a DateTimePicker like DateTimePicker1. Its
    ''' value is therefore text, and any code treating it as a date must parse it.
    ''' </summary>
    Friend WithEvents tb_VIDEDSCertificateDate As TextBox
    Friend WithEvents btn_ClearCertificate As Button
    Friend WithEvents Label48 As Label
    Friend WithEvents Label47 As Label
    Friend WithEvents tb_VIDEDScertificate_User As TextBox
    Friend WithEvents Label70 As Label

    ''' <summary>
    ''' Apart from components, this is the only Private field, and it is neither a control nor
    ''' WithEvents. The String is Nothing until code in this class assigns it, so any comparison
    ''' against it must allow for Nothing.
    ''' </summary>
    Private IepriekšējaisTabName As String

End Class
