Option Strict On
Option Explicit On

Imports System

Partial Friend Class ikonas

    '''<summary>
    '''  Returns the bitmap object.
    '''</summary>
    Friend Shared ReadOnly Property Car() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Car", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Returns the bitmap object.
    '''</summary>
    Friend Shared ReadOnly Property Card_index() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Card index", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Returns the bitmap object.
    '''</summary>
    Friend Shared ReadOnly Property Card_terminal() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Card terminal", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Returns the bitmap object.
    '''</summary>
    Friend Shared ReadOnly Property Cars() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Cars", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Returns the bitmap object.
    '''</summary>
    Friend Shared ReadOnly Property Cart() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Cart", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Returns the bitmap object.
    '''</summary>
    Friend Shared ReadOnly Property Cash() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Cash", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Returns the bitmap object.
    '''</summary>
    Friend Shared ReadOnly Property Cash_register() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Cash register", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Returns the bitmap object.
    '''</summary>
    Friend Shared ReadOnly Property Castle() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Castle", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Returns the bitmap object.
    '''</summary>
    Friend Shared ReadOnly Property CD() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("CD", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Returns the bitmap object.
    '''</summary>
    Friend Shared ReadOnly Property Certificate() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Certificate", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Returns the bitmap object.
    '''</summary>
    Friend Shared ReadOnly Property Certification() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Certification", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Returns the bitmap object.
    '''</summary>
    Friend Shared ReadOnly Property Chart() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Chart", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Returns the bitmap object.
    '''</summary>
    Friend Shared ReadOnly Property Chart_xy() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Chart xy", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Returns the bitmap object.
    '''</summary>
    Friend Shared ReadOnly Property Charts() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Charts", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Returns the bitmap object.
    '''</summary>
    Friend Shared ReadOnly Property Chat() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Chat", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Returns the bitmap object.
    '''</summary>
    Friend Shared ReadOnly Property Check_box() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Check box", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Returns the bitmap object.
    '''</summary>
    Friend Shared ReadOnly Property Check_boxes() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Check boxes", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Returns the bitmap object.
    '''</summary>
    Friend Shared ReadOnly Property Check_out_cart() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Check out cart", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Returns the bitmap object.
    '''</summary>
    Friend Shared ReadOnly Property CheckGrammarHS() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("CheckGrammarHS", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Returns the bitmap object.
    '''</summary>
    Friend Shared ReadOnly Property Chemistry() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Chemistry", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Returns the bitmap object.
    '''</summary>
    Friend Shared ReadOnly Property Cheque() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Cheque", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Returns the bitmap object.
    '''</summary>
    Friend Shared ReadOnly Property Children() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Children", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Returns the bitmap object.
    '''</summary>
    Friend Shared ReadOnly Property Chinese_cook() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Chinese cook", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Returns the bitmap object.
    '''</summary>
    Friend Shared ReadOnly Property Chinese_dragon() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Chinese dragon", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Returns the bitmap object.
    '''</summary>
    Friend Shared ReadOnly Property Chinese_food() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Chinese food", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Returns the bitmap object.
    '''</summary>
    Friend Shared ReadOnly Property Church() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Church", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Returns the bitmap object.
    '''</summary>
    Friend Shared ReadOnly Property City() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("City", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Returns the bitmap object.
    '''</summary>
    Friend Shared ReadOnly Property Clear_water() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Clear water", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Returns the bitmap object.
    '''</summary>
    Friend Shared ReadOnly Property Client_list() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Client list", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Returns the bitmap object.
    '''</summary>
    Friend Shared ReadOnly Property Clients() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Clients", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Returns the bitmap object.
    '''</summary>
    Friend Shared ReadOnly Property Clock() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Clock", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Returns the bitmap object.
    '''</summary>
    Friend Shared ReadOnly Property Close() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Close", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Returns the bitmap object.
    '''</summary>
    Friend Shared ReadOnly Property Close___Copy() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Close - Copy", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Returns the bitmap object.
    '''</summary>
    Friend Shared ReadOnly Property Closed_folder() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Closed folder", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Returns the bitmap object.
    '''</summary>
    Friend Shared ReadOnly Property Cloud_computing() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Cloud computing", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Returns the bitmap object.
    '''</summary>
    Friend Shared ReadOnly Property Clouds() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Clouds", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Returns the bitmap object.
    '''</summary>
    Friend Shared ReadOnly Property Coal_power_plant() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Coal power plant", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Returns the bitmap object.
    '''</summary>
    Friend Shared ReadOnly Property Coconut_palm() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Coconut palm", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Returns the bitmap object.
    '''</summary>
    Friend Shared ReadOnly Property Coconut_tree() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Coconut tree", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Returns the bitmap object.
    '''</summary>
    Friend Shared ReadOnly Property Coin_colums() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Coin colums", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Returns the bitmap object.
    '''</summary>
    Friend Shared ReadOnly Property Coins() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Coins", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Returns the bitmap object.
    '''</summary>
    Friend Shared ReadOnly Property Color_graphs() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Color graphs", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Returns the bitmap object.
    '''</summary>
    Friend Shared ReadOnly Property Commercial_building() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Commercial building", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Returns the bitmap object.
    '''</summary>
    Friend Shared ReadOnly Property Commercial_buildings() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Commercial buildings", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Returns the bitmap object.
    '''</summary>
    Friend Shared ReadOnly Property Company() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Company", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Returns the bitmap object.
    '''</summary>
    Friend Shared ReadOnly Property Compass() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Compass", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Returns the bitmap object.
    '''</summary>
    Friend Shared ReadOnly Property Component() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Component", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Returns the bitmap object.
    '''</summary>
    Friend Shared ReadOnly Property Computer() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Computer", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Returns the bitmap object.
    '''</summary>
    Friend Shared ReadOnly Property Computer_doctor() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Computer doctor", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Returns the bitmap object.
    '''</summary>
    Friend Shared ReadOnly Property Computer_fan() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Computer fan", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Returns the bitmap object.
    '''</summary>
    Friend Shared ReadOnly Property Computer_network() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Computer network", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Returns the bitmap object.
    '''</summary>
    Friend Shared ReadOnly Property Conference() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Conference", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Returns the bitmap object.
    '''</summary>
    Friend Shared ReadOnly Property Configuration() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Configuration", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Returns the bitmap object.
    '''</summary>
    Friend Shared ReadOnly Property Connect() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Connect", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Returns the bitmap object.
    '''</summary>
    Friend Shared ReadOnly Property Connect_database() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Connect database", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Returns the bitmap object.
    '''</summary>
    Friend Shared ReadOnly Property Connect_internet() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Connect internet", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Returns the bitmap object.
    '''</summary>
    Friend Shared ReadOnly Property Connect_network() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Connect network", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Returns the bitmap object.
    '''</summary>
    Friend Shared ReadOnly Property Construction() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Construction", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Returns the bitmap object.
    '''</summary>
    Friend Shared ReadOnly Property Cook() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Cook", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Returns the bitmap object.
    '''</summary>
    Friend Shared ReadOnly Property Copy() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Copy", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Returns the bitmap object.
    '''</summary>
    Friend Shared ReadOnly Property CopyHS() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("CopyHS", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Returns the bitmap object.
    '''</summary>
    Friend Shared ReadOnly Property Cow() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Cow", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Returns the bitmap object.
    '''</summary>
    Friend Shared ReadOnly Property Create() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Create", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Returns the bitmap object.
    '''</summary>
    Friend Shared ReadOnly Property Create___Copy() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Create - Copy", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Returns the bitmap object.
    '''</summary>
    Friend Shared ReadOnly Property Credit_card() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Credit card", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Returns the bitmap object.
    '''</summary>
    Friend Shared ReadOnly Property Credit_cards() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Credit cards", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Returns the bitmap object.
    '''</summary>
    Friend Shared ReadOnly Property Cup() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Cup", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Returns the bitmap object.
    '''</summary>
    Friend Shared ReadOnly Property Customers() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Customers", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Returns the bitmap object.
    '''</summary>
    Friend Shared ReadOnly Property Cut() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Cut", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Returns the bitmap object.
    '''</summary>
    Friend Shared ReadOnly Property Cut__message() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Cut  message", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Returns the bitmap object.
    '''</summary>
    Friend Shared ReadOnly Property Danger() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Danger", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Returns the bitmap object.
    '''</summary>
    Friend Shared ReadOnly Property Danger___Copy() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Danger - Copy", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Returns the bitmap object.
    '''</summary>
    Friend Shared ReadOnly Property Data_transmission() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Data transmission", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Returns the bitmap object.
    '''</summary>
    Friend Shared ReadOnly Property Database() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Database", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Returns the bitmap object.
    '''</summary>
    Friend Shared ReadOnly Property Date_and_time() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Date and time", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Returns the bitmap object.
    '''</summary>
    Friend Shared ReadOnly Property Delete() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Delete", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Returns the bitmap object.
    '''</summary>
    Friend Shared ReadOnly Property Delete___Copy() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Delete - Copy", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Returns the bitmap object.
    '''</summary>
    Friend Shared ReadOnly Property Delete_note() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Delete note", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Returns the bitmap object.
    '''</summary>
    Friend Shared ReadOnly Property DeleteHS() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("DeleteHS", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Returns the bitmap object.
    '''</summary>
    Friend Shared ReadOnly Property Delivery() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Delivery", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Returns the bitmap object.
    '''</summary>
    Friend Shared ReadOnly Property Delivery_problem() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Delivery problem", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Returns the bitmap object.
    '''</summary>
    Friend Shared ReadOnly Property Delivery_status() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Delivery status", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Returns the bitmap object.
    '''</summary>
    Friend Shared ReadOnly Property demo() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("demo", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Returns the bitmap object.
    '''</summary>
    Friend Shared ReadOnly Property demoversija() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("demoversija", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Returns the bitmap object.
    '''</summary>
    Friend Shared ReadOnly Property Destroy() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Destroy", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Returns the bitmap object.
    '''</summary>
    Friend Shared ReadOnly Property Destroy___Copy() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Destroy - Copy", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Returns the bitmap object.
    '''</summary>
    Friend Shared ReadOnly Property Detective() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Detective", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Returns the bitmap object.
    '''</summary>
    Friend Shared ReadOnly Property Dial() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Dial", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Returns the bitmap object.
    '''</summary>
    Friend Shared ReadOnly Property Disaster() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Disaster", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Returns the bitmap object.
    '''</summary>
    Friend Shared ReadOnly Property Disconnect() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Disconnect", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Returns the bitmap object.
    '''</summary>
    Friend Shared ReadOnly Property Disconnect_database() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Disconnect database", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Returns the bitmap object.
    '''</summary>
    Friend Shared ReadOnly Property Disconnect_internet() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Disconnect internet", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Returns the bitmap object.
    '''</summary>
    Friend Shared ReadOnly Property Disconnect_network() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Disconnect network", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Returns the bitmap object.
    '''</summary>
    Friend Shared ReadOnly Property Display() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Display", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Returns the bitmap object.
    '''</summary>
    Friend Shared ReadOnly Property DNA() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("DNA", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Returns the bitmap object.
    '''</summary>
    Friend Shared ReadOnly Property Doctor() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Doctor", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Returns the bitmap object.
    '''</summary>
    Friend Shared ReadOnly Property Document() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Document", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Returns the bitmap object.
    '''</summary>
    Friend Shared ReadOnly Property Documents() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Documents", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Returns the bitmap object.
    '''</summary>
    Friend Shared ReadOnly Property Dollar_coin() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Dollar coin", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Returns the bitmap object.
    '''</summary>
    Friend Shared ReadOnly Property Down() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Down", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Returns the bitmap object.
    '''</summary>
    Friend Shared ReadOnly Property Download() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Download", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Returns the bitmap object.
    '''</summary>
    Friend Shared ReadOnly Property Download_button() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Download button", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Returns the bitmap object.
    '''</summary>
    Friend Shared ReadOnly Property Download_button___Copy() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Download button - Copy", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Returns the bitmap object.
    '''</summary>
    Friend Shared ReadOnly Property Downloads() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Downloads", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Returns the bitmap object.
    '''</summary>
    Friend Shared ReadOnly Property Dropbox() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Dropbox", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Returns the bitmap object.
    '''</summary>
    Friend Shared ReadOnly Property Earnings() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Earnings", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Returns the bitmap object.
    '''</summary>
    Friend Shared ReadOnly Property Edit() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Edit", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Returns the bitmap object.
    '''</summary>
    Friend Shared ReadOnly Property Edit_document() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Edit document", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Returns the bitmap object.
    '''</summary>
    Friend Shared ReadOnly Property Edit_document___Copy() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Edit document - Copy", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Returns the bitmap object.
    '''</summary>
    Friend Shared ReadOnly Property Edit_tasks() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Edit tasks", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Returns the bitmap object.
    '''</summary>
    Friend Shared ReadOnly Property Edit_UndoHS() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Edit_UndoHS", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Returns the bitmap object.
    '''</summary>
    Friend Shared ReadOnly Property Eject() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Eject", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Returns the bitmap object.
    '''</summary>
    Friend Shared ReadOnly Property Electric_energy() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Electric energy", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Returns the bitmap object.
    '''</summary>
    Friend Shared ReadOnly Property Email() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Email", resourceCulture)
            Return CType(obj, Global.System.Drawing.Bitmap)
        End Get
    End Property

End Class
