Partial Friend Class ikonas

    Friend Shared ReadOnly Property Email_archive() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Email archive", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Email_archive___Copy() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Email archive - Copy", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property EMailHS() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("EMailHS", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Engineer() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Engineer", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Entire_network() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Entire network", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Envelope() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Envelope", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property EnvelopeHS() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("EnvelopeHS", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Erase_message() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Erase message", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Error___Copy() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Error - Copy", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Euro() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Euro", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Euro_coin() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Euro coin", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Excel() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Excel", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Excel_48() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Excel_48", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Exception() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Exception", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Execute() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Execute", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Export_stakes() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Export stakes", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Facade() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Facade", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Facebook() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Facebook", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Factory() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Factory", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Fall() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Fall", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Family() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Family", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Fan() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Fan", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Female() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Female", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property FillDownHS() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("FillDownHS", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Film() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Film", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Filter() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Filter", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Filters() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Filters", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Finance() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Finance", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Financial_service() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Financial service", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Financier() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Financier", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Find() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Find", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Find_problems() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Find problems", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Find_user() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Find user", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Fire_damage() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Fire damage", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Firebird() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Firebird", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Firewall() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Firewall", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property First_aid() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("First-aid", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property First_track() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("First track", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Flash() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Flash", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Flash_drive() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Flash drive", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Flow_block() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Flow block", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Flowers() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Flowers", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Folder() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Folder", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Folder_sharing() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Folder sharing", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Folder_tree() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Folder tree", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Food() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Food", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Football() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Football", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Fork() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Fork", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Form() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Form", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Fortress() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Fortress", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Forum() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Forum", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Fuel_expenses() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Fuel expenses", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Full_recycle_bin() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Full recycle bin", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Gallery() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Gallery", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Game() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Game", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Gamepad() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Gamepad", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Gantt_chart() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Gantt chart", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Gantt_charts() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Gantt charts", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Gantt_graph() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Gantt graph", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Gauge() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Gauge", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Gaussian_distribution() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Gaussian distribution", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Gear() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Gear", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Gear___Copy() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Gear - Copy", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Genetics() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Genetics", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Gentleman() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Gentleman", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Get_message() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Get message", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Get_message___Copy() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Get message - Copy", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Girl() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Girl", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Globe() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Globe", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Go() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Go", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Good_mark() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Good mark", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Goods() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Goods", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Google_chrome() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Google chrome", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Google_plus() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Google plus", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Government() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Government", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Graph() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Graph", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Graphs() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Graphs", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Gray_grid() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Gray grid", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Green_dollar() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Green dollar", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Green_LED() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Green LED", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Green_light() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Green light", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Green_pencil() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Green pencil", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Green_pencil___Copy() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Green pencil - Copy", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Grey_pencil() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Grey pencil", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Gun() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Gun", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Handshake() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Handshake", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Hangup() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Hangup", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Hat() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Hat", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Head_physician() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Head physician", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Health_care() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Health care", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Help() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Help", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Help___Copy() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Help - Copy", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Help_book() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Help book", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Hiker() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Hiker", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Hint() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Hint", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property History() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("History", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Home() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Home", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Home_network() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Home network", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Hospital() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Hospital", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Hotel() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Hotel", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Hotels() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Hotels", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property How_to() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("How to", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Html() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Html", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Html_page() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Html page", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Igloo() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Igloo", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Income() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Income", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Industry() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Industry", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Info() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Info", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Info___Copy() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Info - Copy", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Intel() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Intel", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Internet() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Internet", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Internet_explorer() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Internet explorer", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Intranet() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Intranet", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Inventory() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Inventory", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Invoice() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Invoice", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

End Class
