Partial Class ikonas
    Inherits Global.System.Object

    Friend Shared ReadOnly Property Ios() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Ios", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Items() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Items", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property ITunes() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("ITunes", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Key() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Key", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Keyboard() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Keyboard", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Keys() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Keys", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Keys___Copy() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Keys - Copy", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Knowledge() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Knowledge", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Labs() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Labs", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Laden_pallet() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Laden pallet", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Lady() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Lady", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Lady_doctor() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Lady doctor", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Large_group() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Large group", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Last_track() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Last track", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property LED_off() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("LED off", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Linkedin() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Linkedin", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property List() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("List", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property List___Copy() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("List - Copy", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Lists() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Lists", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Lists___Copy() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Lists - Copy", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Loading() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Loading", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Lock() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Lock", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Locked_door() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Locked door", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Locked_door___Copy() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Locked door - Copy", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Login() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Login", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Logistics() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Logistics", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Logout() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Logout", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Logs() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Logs", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Love() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Love", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Magic_hat() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Magic hat", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Magnet() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Magnet", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Mail() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Mail", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Maintenance() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Maintenance", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Man() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Man", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Manipulator() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Manipulator", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Map() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Map", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Mark_box() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Mark box", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Market() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Market", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Market_report() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Market report", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Marketer() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Marketer", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Measuring() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Measuring", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Medical_goods() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Medical goods", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Medical_insurance() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Medical insurance", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Medical_products() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Medical products", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Medical_stethoscope() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Medical stethoscope", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Meeting() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Meeting", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Megalopolis() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Megalopolis", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Metal_barrel() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Metal barrel", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Metal_barrels() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Metal barrels", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Minus() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Minus", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Mobile_phone() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Mobile phone", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Modify() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Modify", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Money() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Money", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Money_turnover() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Money turnover", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Mosque() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Mosque", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Motor_mechanic() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Motor mechanic", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Movie() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Movie", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property MP3() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("MP3", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Multi_storey_buildings() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Multi-storey buildings", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Multiple_problems() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Multiple problems", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Museum() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Museum", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Music() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Music", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Music_notes() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Music notes", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property My_computer() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("My computer", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Network_connection() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Network connection", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Network_connections() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Network connections", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Network_server() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Network server", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Network_users() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Network users", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property New_document() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("New document", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property New_file() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("New file", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property New_note() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("New note", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property NewDocumentHS() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("NewDocumentHS", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property NewReportHS() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("NewReportHS", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Newspaper() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Newspaper", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Next_note() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Next note", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Next_track() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Next track", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property No() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("No", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property No_entry() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("No entry", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property No_sound() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("No sound", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Note() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Note", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Notepad() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Notepad", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Notes() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Notes", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Objects() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Objects", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Oil_derrick() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Oil derrick", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property OK() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("OK", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property One_coin() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("One coin", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Online() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Online", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Online_contacts() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Online contacts", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Open() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Open", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Open_card_index() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Open card index", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Open_Door() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Open Door", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Open_file() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Open file", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Open_folder() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Open folder", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Open_lock() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Open lock", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property OpenCL() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("OpenCL", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property OPML() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("OPML", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Options() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Options", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Orange_pencil() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Orange pencil", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Order() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Order", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Order_form() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Order form", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Order_tracking() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Order tracking", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Pad() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Pad", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Page_preview() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Page preview", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Pagoda() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Pagoda", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Palms() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Palms", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Paste() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Paste", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Patient() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Patient", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Patient_woman() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Patient woman", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Patients() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Patients", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Pause_track() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Pause track", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Payment() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Payment", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property PC_Web_synchronization() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("PC-Web synchronization", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property PDF() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("PDF", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Pen() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Pen", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property People() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("People", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

End Class
