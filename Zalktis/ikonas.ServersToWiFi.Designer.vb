Option Strict On
Option Explicit On


'''<summary>
'''  A strongly-typed resource class, for looking up localized strings, etc.
'''</summary>
Partial Friend Class ikonas
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property Servers() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Servers", resourceCulture)
            Return CType(obj,Global.System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property Service_man() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Service man", resourceCulture)
            Return CType(obj,Global.System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property Settings() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Settings", resourceCulture)
            Return CType(obj,Global.System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property Setup() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Setup", resourceCulture)
            Return CType(obj,Global.System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property Share() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Share", resourceCulture)
            Return CType(obj,Global.System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property Shield() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Shield", resourceCulture)
            Return CType(obj,Global.System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property Shield_and_swords() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Shield and swords", resourceCulture)
            Return CType(obj,Global.System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property Ship() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Ship", resourceCulture)
            Return CType(obj,Global.System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property Signature() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Signature", resourceCulture)
            Return CType(obj,Global.System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property Smile() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Smile", resourceCulture)
            Return CType(obj,Global.System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property Snowflake() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Snowflake", resourceCulture)
            Return CType(obj,Global.System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property Snowman() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Snowman", resourceCulture)
            Return CType(obj,Global.System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property Somebody() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Somebody", resourceCulture)
            Return CType(obj,Global.System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property Sorting_1_9() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Sorting 1-9", resourceCulture)
            Return CType(obj,Global.System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property Sorting_9_1() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Sorting 9-1", resourceCulture)
            Return CType(obj,Global.System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property Sorting_A_Z() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Sorting A-Z", resourceCulture)
            Return CType(obj,Global.System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property Sorting_Z_A() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Sorting Z-A", resourceCulture)
            Return CType(obj,Global.System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property Sound() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Sound", resourceCulture)
            Return CType(obj,Global.System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property Speaker() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Speaker", resourceCulture)
            Return CType(obj,Global.System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property Spell_checking() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Spell checking", resourceCulture)
            Return CType(obj,Global.System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property Spend_money() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Spend money", resourceCulture)
            Return CType(obj,Global.System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property Spoon() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Spoon", resourceCulture)
            Return CType(obj,Global.System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property Spy() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Spy", resourceCulture)
            Return CType(obj,Global.System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property Stadium() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Stadium", resourceCulture)
            Return CType(obj,Global.System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property Star() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Star", resourceCulture)
            Return CType(obj,Global.System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property Start() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Start", resourceCulture)
            Return CType(obj,Global.System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property Steam() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Steam", resourceCulture)
            Return CType(obj,Global.System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property Stethoscope() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Stethoscope", resourceCulture)
            Return CType(obj,Global.System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property Stock_information() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Stock information", resourceCulture)
            Return CType(obj,Global.System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property Stone_house() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Stone house", resourceCulture)
            Return CType(obj,Global.System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property Stop_sign() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Stop sign", resourceCulture)
            Return CType(obj,Global.System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property Stop_track() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Stop track", resourceCulture)
            Return CType(obj,Global.System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property Sttock_graphs() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Sttock graphs", resourceCulture)
            Return CType(obj,Global.System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property Student() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Student", resourceCulture)
            Return CType(obj,Global.System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property Stumbleupon() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Stumbleupon", resourceCulture)
            Return CType(obj,Global.System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property Sum() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Sum", resourceCulture)
            Return CType(obj,Global.System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property Switch() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Switch", resourceCulture)
            Return CType(obj,Global.System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property Swords() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Swords", resourceCulture)
            Return CType(obj,Global.System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property Sync() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Sync", resourceCulture)
            Return CType(obj,Global.System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property Synchronize() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Synchronize", resourceCulture)
            Return CType(obj,Global.System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property Syringe() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Syringe", resourceCulture)
            Return CType(obj,Global.System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property System() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("System", resourceCulture)
            Return CType(obj,Global.System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property Table() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Table", resourceCulture)
            Return CType(obj,Global.System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property Tables() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Tables", resourceCulture)
            Return CType(obj,Global.System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property Tablet() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Tablet", resourceCulture)
            Return CType(obj,Global.System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property Tablets() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Tablets", resourceCulture)
            Return CType(obj,Global.System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property Tax() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Tax", resourceCulture)
            Return CType(obj,Global.System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property Taxi() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Taxi", resourceCulture)
            Return CType(obj,Global.System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property Teacher() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Teacher", resourceCulture)
            Return CType(obj,Global.System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property Telecom() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Telecom", resourceCulture)
            Return CType(obj,Global.System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property Telephone_directory() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Telephone directory", resourceCulture)
            Return CType(obj,Global.System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property Telephone_receiver() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Telephone receiver", resourceCulture)
            Return CType(obj,Global.System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property Test_tubes() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Test tubes", resourceCulture)
            Return CType(obj,Global.System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property Text_file() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Text file", resourceCulture)
            Return CType(obj,Global.System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property Themis() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Themis", resourceCulture)
            Return CType(obj,Global.System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property Thermometer() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Thermometer", resourceCulture)
            Return CType(obj,Global.System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property Thief() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Thief", resourceCulture)
            Return CType(obj,Global.System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property Time() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Time", resourceCulture)
            Return CType(obj,Global.System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property Time_machine() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Time machine", resourceCulture)
            Return CType(obj,Global.System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property Timer() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Timer", resourceCulture)
            Return CType(obj,Global.System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property Timetable() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Timetable", resourceCulture)
            Return CType(obj,Global.System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property To_do_list() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("To do list", resourceCulture)
            Return CType(obj,Global.System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property Tools() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Tools", resourceCulture)
            Return CType(obj,Global.System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property Tornado() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Tornado", resourceCulture)
            Return CType(obj,Global.System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property Total_sum() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Total sum", resourceCulture)
            Return CType(obj,Global.System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property Toy() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Toy", resourceCulture)
            Return CType(obj,Global.System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property Trace() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Trace", resourceCulture)
            Return CType(obj,Global.System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property Trade() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Trade", resourceCulture)
            Return CType(obj,Global.System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property Traffic_lights() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Traffic lights", resourceCulture)
            Return CType(obj,Global.System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property Traffic_lights_off() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Traffic lights off", resourceCulture)
            Return CType(obj,Global.System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property Travel() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Travel", resourceCulture)
            Return CType(obj,Global.System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property Treasury() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Treasury", resourceCulture)
            Return CType(obj,Global.System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property Tree() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Tree", resourceCulture)
            Return CType(obj,Global.System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property Tropics() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Tropics", resourceCulture)
            Return CType(obj,Global.System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property Turn_off() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Turn off", resourceCulture)
            Return CType(obj,Global.System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property Turn_on() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Turn on", resourceCulture)
            Return CType(obj,Global.System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property TV() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("TV", resourceCulture)
            Return CType(obj,Global.System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property Twitter() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Twitter", resourceCulture)
            Return CType(obj,Global.System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property Twitter_bird() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Twitter bird", resourceCulture)
            Return CType(obj,Global.System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property Two_books() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Two books", resourceCulture)
            Return CType(obj,Global.System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property Umbrella() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Umbrella", resourceCulture)
            Return CType(obj,Global.System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property Under_construction() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Under construction", resourceCulture)
            Return CType(obj,Global.System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property Undo() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Undo", resourceCulture)
            Return CType(obj,Global.System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property Unloading() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Unloading", resourceCulture)
            Return CType(obj,Global.System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property Unlock() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Unlock", resourceCulture)
            Return CType(obj,Global.System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property Up() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Up", resourceCulture)
            Return CType(obj,Global.System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property Upload() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Upload", resourceCulture)
            Return CType(obj,Global.System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property Upload_button() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Upload button", resourceCulture)
            Return CType(obj,Global.System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property User() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("User", resourceCulture)
            Return CType(obj,Global.System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property User_group() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("User group", resourceCulture)
            Return CType(obj,Global.System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property User_info() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("User info", resourceCulture)
            Return CType(obj,Global.System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property User_login() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("User login", resourceCulture)
            Return CType(obj,Global.System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property User_logout() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("User logout", resourceCulture)
            Return CType(obj,Global.System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property User_status() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("User status", resourceCulture)
            Return CType(obj,Global.System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property Users() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Users", resourceCulture)
            Return CType(obj,Global.System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property Video() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Video", resourceCulture)
            Return CType(obj,Global.System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property View_charts() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("View charts", resourceCulture)
            Return CType(obj,Global.System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property View_errors() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("View errors", resourceCulture)
            Return CType(obj,Global.System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property Virus() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Virus", resourceCulture)
            Return CType(obj,Global.System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property Visual_contact() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Visual contact", resourceCulture)
            Return CType(obj,Global.System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property VOIP() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("VOIP", resourceCulture)
            Return CType(obj,Global.System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property Volume() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Volume", resourceCulture)
            Return CType(obj,Global.System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property Waitress() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Waitress", resourceCulture)
            Return CType(obj,Global.System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property Wand() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Wand", resourceCulture)
            Return CType(obj,Global.System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property Warehouse() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Warehouse", resourceCulture)
            Return CType(obj,Global.System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property Warning() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Warning", resourceCulture)
            Return CType(obj,Global.System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property Water_drop() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Water drop", resourceCulture)
            Return CType(obj,Global.System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property Weather() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Weather", resourceCulture)
            Return CType(obj,Global.System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property Web() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Web", resourceCulture)
            Return CType(obj,Global.System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property Web_connection() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Web connection", resourceCulture)
            Return CType(obj,Global.System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property Web_form() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Web form", resourceCulture)
            Return CType(obj,Global.System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property Web_page() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Web page", resourceCulture)
            Return CType(obj,Global.System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property Web_server() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Web server", resourceCulture)
            Return CType(obj,Global.System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property White_LED() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("White LED", resourceCulture)
            Return CType(obj,Global.System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property Wi_Fi() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Wi-Fi", resourceCulture)
            Return CType(obj,Global.System.Drawing.Bitmap)
        End Get
    End Property
End Class
