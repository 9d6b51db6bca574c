Option Strict On
Option Explicit On


'''<summary>
'''  A strongly-typed resource class, for looking up localized strings, etc.
'''</summary>
Partial Friend Class ikonas
	
	'''<summary>
	'''  Looks up a localized resource of type System.Drawing.Bitmap.
	'''</summary>
	Friend Shared ReadOnly Property People_online() As Global.System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("People online", resourceCulture)
			Return CType(obj,Global.System.Drawing.Bitmap)
		End Get
	End Property
	
	'''<summary>
	'''  Looks up a localized resource of type System.Drawing.Bitmap.
	'''</summary>
	Friend Shared ReadOnly Property Percent() As Global.System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("Percent", resourceCulture)
			Return CType(obj,Global.System.Drawing.Bitmap)
		End Get
	End Property
	
	'''<summary>
	'''  Looks up a localized resource of type System.Drawing.Bitmap.
	'''</summary>
	Friend Shared ReadOnly Property Personal_loan() As Global.System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("Personal loan", resourceCulture)
			Return CType(obj,Global.System.Drawing.Bitmap)
		End Get
	End Property
	
	'''<summary>
	'''  Looks up a localized resource of type System.Drawing.Bitmap.
	'''</summary>
	Friend Shared ReadOnly Property Phone() As Global.System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("Phone", resourceCulture)
			Return CType(obj,Global.System.Drawing.Bitmap)
		End Get
	End Property
	
	'''<summary>
	'''  Looks up a localized resource of type System.Drawing.Bitmap.
	'''</summary>
	Friend Shared ReadOnly Property Phone_number() As Global.System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("Phone number", resourceCulture)
			Return CType(obj,Global.System.Drawing.Bitmap)
		End Get
	End Property
	
	'''<summary>
	'''  Looks up a localized resource of type System.Drawing.Bitmap.
	'''</summary>
	Friend Shared ReadOnly Property Phone_support() As Global.System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("Phone support", resourceCulture)
			Return CType(obj,Global.System.Drawing.Bitmap)
		End Get
	End Property
	
	'''<summary>
	'''  Looks up a localized resource of type System.Drawing.Bitmap.
	'''</summary>
	Friend Shared ReadOnly Property Photo() As Global.System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("Photo", resourceCulture)
			Return CType(obj,Global.System.Drawing.Bitmap)
		End Get
	End Property
	
	'''<summary>
	'''  Looks up a localized resource of type System.Drawing.Bitmap.
	'''</summary>
	Friend Shared ReadOnly Property Physician() As Global.System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("Physician", resourceCulture)
			Return CType(obj,Global.System.Drawing.Bitmap)
		End Get
	End Property
	
	'''<summary>
	'''  Looks up a localized resource of type System.Drawing.Bitmap.
	'''</summary>
	Friend Shared ReadOnly Property Picture() As Global.System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("Picture", resourceCulture)
			Return CType(obj,Global.System.Drawing.Bitmap)
		End Get
	End Property
	
	'''<summary>
	'''  Looks up a localized resource of type System.Drawing.Bitmap.
	'''</summary>
	Friend Shared ReadOnly Property Pie_chart() As Global.System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("Pie chart", resourceCulture)
			Return CType(obj,Global.System.Drawing.Bitmap)
		End Get
	End Property
	
	'''<summary>
	'''  Looks up a localized resource of type System.Drawing.Bitmap.
	'''</summary>
	Friend Shared ReadOnly Property Piggy_bank() As Global.System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("Piggy bank", resourceCulture)
			Return CType(obj,Global.System.Drawing.Bitmap)
		End Get
	End Property
	
	'''<summary>
	'''  Looks up a localized resource of type System.Drawing.Bitmap.
	'''</summary>
	Friend Shared ReadOnly Property Pill() As Global.System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("Pill", resourceCulture)
			Return CType(obj,Global.System.Drawing.Bitmap)
		End Get
	End Property
	
	'''<summary>
	'''  Looks up a localized resource of type System.Drawing.Bitmap.
	'''</summary>
	Friend Shared ReadOnly Property Pills() As Global.System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("Pills", resourceCulture)
			Return CType(obj,Global.System.Drawing.Bitmap)
		End Get
	End Property
	
	'''<summary>
	'''  Looks up a localized resource of type System.Drawing.Bitmap.
	'''</summary>
	Friend Shared ReadOnly Property Pink_pencil() As Global.System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("Pink pencil", resourceCulture)
			Return CType(obj,Global.System.Drawing.Bitmap)
		End Get
	End Property
	
	'''<summary>
	'''  Looks up a localized resource of type System.Drawing.Bitmap.
	'''</summary>
	Friend Shared ReadOnly Property Plant() As Global.System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("Plant", resourceCulture)
			Return CType(obj,Global.System.Drawing.Bitmap)
		End Get
	End Property
	
	'''<summary>
	'''  Looks up a localized resource of type System.Drawing.Bitmap.
	'''</summary>
	Friend Shared ReadOnly Property Play_backward() As Global.System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("Play backward", resourceCulture)
			Return CType(obj,Global.System.Drawing.Bitmap)
		End Get
	End Property
	
	'''<summary>
	'''  Looks up a localized resource of type System.Drawing.Bitmap.
	'''</summary>
	Friend Shared ReadOnly Property Play_forward() As Global.System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("Play forward", resourceCulture)
			Return CType(obj,Global.System.Drawing.Bitmap)
		End Get
	End Property
	
	'''<summary>
	'''  Looks up a localized resource of type System.Drawing.Bitmap.
	'''</summary>
	Friend Shared ReadOnly Property Play_track() As Global.System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("Play track", resourceCulture)
			Return CType(obj,Global.System.Drawing.Bitmap)
		End Get
	End Property
	
	'''<summary>
	'''  Looks up a localized resource of type System.Drawing.Bitmap.
	'''</summary>
	Friend Shared ReadOnly Property Playing_cards() As Global.System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("Playing cards", resourceCulture)
			Return CType(obj,Global.System.Drawing.Bitmap)
		End Get
	End Property
	
	'''<summary>
	'''  Looks up a localized resource of type System.Drawing.Bitmap.
	'''</summary>
	Friend Shared ReadOnly Property Plot() As Global.System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("Plot", resourceCulture)
			Return CType(obj,Global.System.Drawing.Bitmap)
		End Get
	End Property
	
	'''<summary>
	'''  Looks up a localized resource of type System.Drawing.Bitmap.
	'''</summary>
	Friend Shared ReadOnly Property Plug() As Global.System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("Plug", resourceCulture)
			Return CType(obj,Global.System.Drawing.Bitmap)
		End Get
	End Property
	
	'''<summary>
	'''  Looks up a localized resource of type System.Drawing.Bitmap.
	'''</summary>
	Friend Shared ReadOnly Property Plus() As Global.System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("Plus", resourceCulture)
			Return CType(obj,Global.System.Drawing.Bitmap)
		End Get
	End Property
	
	'''<summary>
	'''  Looks up a localized resource of type System.Drawing.Bitmap.
	'''</summary>
	Friend Shared ReadOnly Property Poison_barrel() As Global.System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("Poison barrel", resourceCulture)
			Return CType(obj,Global.System.Drawing.Bitmap)
		End Get
	End Property
	
	'''<summary>
	'''  Looks up a localized resource of type System.Drawing.Bitmap.
	'''</summary>
	Friend Shared ReadOnly Property Poison_sign() As Global.System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("Poison sign", resourceCulture)
			Return CType(obj,Global.System.Drawing.Bitmap)
		End Get
	End Property
	
	'''<summary>
	'''  Looks up a localized resource of type System.Drawing.Bitmap.
	'''</summary>
	Friend Shared ReadOnly Property Police_officer() As Global.System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("Police officer", resourceCulture)
			Return CType(obj,Global.System.Drawing.Bitmap)
		End Get
	End Property
	
	'''<summary>
	'''  Looks up a localized resource of type System.Drawing.Bitmap.
	'''</summary>
	Friend Shared ReadOnly Property Policeman() As Global.System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("Policeman", resourceCulture)
			Return CType(obj,Global.System.Drawing.Bitmap)
		End Get
	End Property
	
	'''<summary>
	'''  Looks up a localized resource of type System.Drawing.Bitmap.
	'''</summary>
	Friend Shared ReadOnly Property Pollution() As Global.System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("Pollution", resourceCulture)
			Return CType(obj,Global.System.Drawing.Bitmap)
		End Get
	End Property
	
	'''<summary>
	'''  Looks up a localized resource of type System.Drawing.Bitmap.
	'''</summary>
	Friend Shared ReadOnly Property Portal() As Global.System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("Portal", resourceCulture)
			Return CType(obj,Global.System.Drawing.Bitmap)
		End Get
	End Property
	
	'''<summary>
	'''  Looks up a localized resource of type System.Drawing.Bitmap.
	'''</summary>
	Friend Shared ReadOnly Property Pound_coin() As Global.System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("Pound coin", resourceCulture)
			Return CType(obj,Global.System.Drawing.Bitmap)
		End Get
	End Property
	
	'''<summary>
	'''  Looks up a localized resource of type System.Drawing.Bitmap.
	'''</summary>
	Friend Shared ReadOnly Property Previous() As Global.System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("Previous", resourceCulture)
			Return CType(obj,Global.System.Drawing.Bitmap)
		End Get
	End Property
	
	'''<summary>
	'''  Looks up a localized resource of type System.Drawing.Bitmap.
	'''</summary>
	Friend Shared ReadOnly Property Previous_note() As Global.System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("Previous note", resourceCulture)
			Return CType(obj,Global.System.Drawing.Bitmap)
		End Get
	End Property
	
	'''<summary>
	'''  Looks up a localized resource of type System.Drawing.Bitmap.
	'''</summary>
	Friend Shared ReadOnly Property Previous_track() As Global.System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("Previous track", resourceCulture)
			Return CType(obj,Global.System.Drawing.Bitmap)
		End Get
	End Property
	
	'''<summary>
	'''  Looks up a localized resource of type System.Drawing.Bitmap.
	'''</summary>
	Friend Shared ReadOnly Property Price() As Global.System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("Price", resourceCulture)
			Return CType(obj,Global.System.Drawing.Bitmap)
		End Get
	End Property
	
	'''<summary>
	'''  Looks up a localized resource of type System.Drawing.Bitmap.
	'''</summary>
	Friend Shared ReadOnly Property Price_list() As Global.System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("Price list", resourceCulture)
			Return CType(obj,Global.System.Drawing.Bitmap)
		End Get
	End Property
	
	'''<summary>
	'''  Looks up a localized resource of type System.Drawing.Bitmap.
	'''</summary>
	Friend Shared ReadOnly Property Print() As Global.System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("Print", resourceCulture)
			Return CType(obj,Global.System.Drawing.Bitmap)
		End Get
	End Property
	
	'''<summary>
	'''  Looks up a localized resource of type System.Drawing.Bitmap.
	'''</summary>
	Friend Shared ReadOnly Property Print_preview() As Global.System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("Print preview", resourceCulture)
			Return CType(obj,Global.System.Drawing.Bitmap)
		End Get
	End Property
	
	'''<summary>
	'''  Looks up a localized resource of type System.Drawing.Bitmap.
	'''</summary>
	Friend Shared ReadOnly Property Printer() As Global.System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("Printer", resourceCulture)
			Return CType(obj,Global.System.Drawing.Bitmap)
		End Get
	End Property
	
	'''<summary>
	'''  Looks up a localized resource of type System.Drawing.Bitmap.
	'''</summary>
	Friend Shared ReadOnly Property PrintPreviewHS() As Global.System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("PrintPreviewHS", resourceCulture)
			Return CType(obj,Global.System.Drawing.Bitmap)
		End Get
	End Property
	
	'''<summary>
	'''  Looks up a localized resource of type System.Drawing.Bitmap.
	'''</summary>
	Friend Shared ReadOnly Property Prisoner() As Global.System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("Prisoner", resourceCulture)
			Return CType(obj,Global.System.Drawing.Bitmap)
		End Get
	End Property
	
	'''<summary>
	'''  Looks up a localized resource of type System.Drawing.Bitmap.
	'''</summary>
	Friend Shared ReadOnly Property Problem_account() As Global.System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("Problem account", resourceCulture)
			Return CType(obj,Global.System.Drawing.Bitmap)
		End Get
	End Property
	
	'''<summary>
	'''  Looks up a localized resource of type System.Drawing.Bitmap.
	'''</summary>
	Friend Shared ReadOnly Property Problem_note() As Global.System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("Problem note", resourceCulture)
			Return CType(obj,Global.System.Drawing.Bitmap)
		End Get
	End Property
	
	'''<summary>
	'''  Looks up a localized resource of type System.Drawing.Bitmap.
	'''</summary>
	Friend Shared ReadOnly Property Product() As Global.System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("Product", resourceCulture)
			Return CType(obj,Global.System.Drawing.Bitmap)
		End Get
	End Property
	
	'''<summary>
	'''  Looks up a localized resource of type System.Drawing.Bitmap.
	'''</summary>
	Friend Shared ReadOnly Property Professor() As Global.System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("Professor", resourceCulture)
			Return CType(obj,Global.System.Drawing.Bitmap)
		End Get
	End Property
	
	'''<summary>
	'''  Looks up a localized resource of type System.Drawing.Bitmap.
	'''</summary>
	Friend Shared ReadOnly Property Promille() As Global.System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("Promille", resourceCulture)
			Return CType(obj,Global.System.Drawing.Bitmap)
		End Get
	End Property
	
	'''<summary>
	'''  Looks up a localized resource of type System.Drawing.Bitmap.
	'''</summary>
	Friend Shared ReadOnly Property Properties() As Global.System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("Properties", resourceCulture)
			Return CType(obj,Global.System.Drawing.Bitmap)
		End Get
	End Property
	
	'''<summary>
	'''  Looks up a localized resource of type System.Drawing.Bitmap.
	'''</summary>
	Friend Shared ReadOnly Property Prospepity() As Global.System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("Prospepity", resourceCulture)
			Return CType(obj,Global.System.Drawing.Bitmap)
		End Get
	End Property
	
	'''<summary>
	'''  Looks up a localized resource of type System.Drawing.Bitmap.
	'''</summary>
	Friend Shared ReadOnly Property Psichologist() As Global.System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("Psichologist", resourceCulture)
			Return CType(obj,Global.System.Drawing.Bitmap)
		End Get
	End Property
	
	'''<summary>
	'''  Looks up a localized resource of type System.Drawing.Bitmap.
	'''</summary>
	Friend Shared ReadOnly Property Question() As Global.System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("Question", resourceCulture)
			Return CType(obj,Global.System.Drawing.Bitmap)
		End Get
	End Property
	
	'''<summary>
	'''  Looks up a localized resource of type System.Drawing.Bitmap.
	'''</summary>
	Friend Shared ReadOnly Property Radiation() As Global.System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("Radiation", resourceCulture)
			Return CType(obj,Global.System.Drawing.Bitmap)
		End Get
	End Property
	
	'''<summary>
	'''  Looks up a localized resource of type System.Drawing.Bitmap.
	'''</summary>
	Friend Shared ReadOnly Property Radio_transmitter() As Global.System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("Radio transmitter", resourceCulture)
			Return CType(obj,Global.System.Drawing.Bitmap)
		End Get
	End Property
	
	'''<summary>
	'''  Looks up a localized resource of type System.Drawing.Bitmap.
	'''</summary>
	Friend Shared ReadOnly Property Raise() As Global.System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("Raise", resourceCulture)
			Return CType(obj,Global.System.Drawing.Bitmap)
		End Get
	End Property
	
	'''<summary>
	'''  Looks up a localized resource of type System.Drawing.Bitmap.
	'''</summary>
	Friend Shared ReadOnly Property Rat() As Global.System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("Rat", resourceCulture)
			Return CType(obj,Global.System.Drawing.Bitmap)
		End Get
	End Property
	
	'''<summary>
	'''  Looks up a localized resource of type System.Drawing.Bitmap.
	'''</summary>
	Friend Shared ReadOnly Property Realtor() As Global.System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("Realtor", resourceCulture)
			Return CType(obj,Global.System.Drawing.Bitmap)
		End Get
	End Property
	
	'''<summary>
	'''  Looks up a localized resource of type System.Drawing.Bitmap.
	'''</summary>
	Friend Shared ReadOnly Property Receipt() As Global.System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("Receipt", resourceCulture)
			Return CType(obj,Global.System.Drawing.Bitmap)
		End Get
	End Property
	
	'''<summary>
	'''  Looks up a localized resource of type System.Drawing.Bitmap.
	'''</summary>
	Friend Shared ReadOnly Property Receptionist() As Global.System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("Receptionist", resourceCulture)
			Return CType(obj,Global.System.Drawing.Bitmap)
		End Get
	End Property
	
	'''<summary>
	'''  Looks up a localized resource of type System.Drawing.Bitmap.
	'''</summary>
	Friend Shared ReadOnly Property Record() As Global.System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("Record", resourceCulture)
			Return CType(obj,Global.System.Drawing.Bitmap)
		End Get
	End Property
	
	'''<summary>
	'''  Looks up a localized resource of type System.Drawing.Bitmap.
	'''</summary>
	Friend Shared ReadOnly Property Recycle_bin() As Global.System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("Recycle bin", resourceCulture)
			Return CType(obj,Global.System.Drawing.Bitmap)
		End Get
	End Property
	
	'''<summary>
	'''  Looks up a localized resource of type System.Drawing.Bitmap.
	'''</summary>
	Friend Shared ReadOnly Property Red_firewall() As Global.System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("Red firewall", resourceCulture)
			Return CType(obj,Global.System.Drawing.Bitmap)
		End Get
	End Property
	
	'''<summary>
	'''  Looks up a localized resource of type System.Drawing.Bitmap.
	'''</summary>
	Friend Shared ReadOnly Property Red_flag() As Global.System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("Red flag", resourceCulture)
			Return CType(obj,Global.System.Drawing.Bitmap)
		End Get
	End Property
	
	'''<summary>
	'''  Looks up a localized resource of type System.Drawing.Bitmap.
	'''</summary>
	Friend Shared ReadOnly Property Red_hat() As Global.System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("Red hat", resourceCulture)
			Return CType(obj,Global.System.Drawing.Bitmap)
		End Get
	End Property
	
	'''<summary>
	'''  Looks up a localized resource of type System.Drawing.Bitmap.
	'''</summary>
	Friend Shared ReadOnly Property Red_LED() As Global.System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("Red LED", resourceCulture)
			Return CType(obj,Global.System.Drawing.Bitmap)
		End Get
	End Property
	
	'''<summary>
	'''  Looks up a localized resource of type System.Drawing.Bitmap.
	'''</summary>
	Friend Shared ReadOnly Property Red_light() As Global.System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("Red light", resourceCulture)
			Return CType(obj,Global.System.Drawing.Bitmap)
		End Get
	End Property
	
	'''<summary>
	'''  Looks up a localized resource of type System.Drawing.Bitmap.
	'''</summary>
	Friend Shared ReadOnly Property Red_message() As Global.System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("Red message", resourceCulture)
			Return CType(obj,Global.System.Drawing.Bitmap)
		End Get
	End Property
	
	'''<summary>
	'''  Looks up a localized resource of type System.Drawing.Bitmap.
	'''</summary>
	Friend Shared ReadOnly Property Red_pencil() As Global.System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("Red pencil", resourceCulture)
			Return CType(obj,Global.System.Drawing.Bitmap)
		End Get
	End Property
	
	'''<summary>
	'''  Looks up a localized resource of type System.Drawing.Bitmap.
	'''</summary>
	Friend Shared ReadOnly Property Redhat_Linux() As Global.System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("Redhat Linux", resourceCulture)
			Return CType(obj,Global.System.Drawing.Bitmap)
		End Get
	End Property
	
	'''<summary>
	'''  Looks up a localized resource of type System.Drawing.Bitmap.
	'''</summary>
	Friend Shared ReadOnly Property Redo() As Global.System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("Redo", resourceCulture)
			Return CType(obj,Global.System.Drawing.Bitmap)
		End Get
	End Property
	
	'''<summary>
	'''  Looks up a localized resource of type System.Drawing.Bitmap.
	'''</summary>
	Friend Shared ReadOnly Property Refresh() As Global.System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("Refresh", resourceCulture)
			Return CType(obj,Global.System.Drawing.Bitmap)
		End Get
	End Property
	
	'''<summary>
	'''  Looks up a localized resource of type System.Drawing.Bitmap.
	'''</summary>
	Friend Shared ReadOnly Property Refresh_document() As Global.System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("Refresh document", resourceCulture)
			Return CType(obj,Global.System.Drawing.Bitmap)
		End Get
	End Property
	
	'''<summary>
	'''  Looks up a localized resource of type System.Drawing.Bitmap.
	'''</summary>
	Friend Shared ReadOnly Property Refresh_list() As Global.System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("Refresh list", resourceCulture)
			Return CType(obj,Global.System.Drawing.Bitmap)
		End Get
	End Property
	
	'''<summary>
	'''  Looks up a localized resource of type System.Drawing.Bitmap.
	'''</summary>
	Friend Shared ReadOnly Property Refunds() As Global.System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("Refunds", resourceCulture)
			Return CType(obj,Global.System.Drawing.Bitmap)
		End Get
	End Property
	
	'''<summary>
	'''  Looks up a localized resource of type System.Drawing.Bitmap.
	'''</summary>
	Friend Shared ReadOnly Property Registry() As Global.System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("Registry", resourceCulture)
			Return CType(obj,Global.System.Drawing.Bitmap)
		End Get
	End Property
	
	'''<summary>
	'''  Looks up a localized resource of type System.Drawing.Bitmap.
	'''</summary>
	Friend Shared ReadOnly Property Remote_access() As Global.System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("Remote access", resourceCulture)
			Return CType(obj,Global.System.Drawing.Bitmap)
		End Get
	End Property
	
	'''<summary>
	'''  Looks up a localized resource of type System.Drawing.Bitmap.
	'''</summary>
	Friend Shared ReadOnly Property Remove() As Global.System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("Remove", resourceCulture)
			Return CType(obj,Global.System.Drawing.Bitmap)
		End Get
	End Property
	
	'''<summary>
	'''  Looks up a localized resource of type System.Drawing.Bitmap.
	'''</summary>
	Friend Shared ReadOnly Property Remove_user() As Global.System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("Remove user", resourceCulture)
			Return CType(obj,Global.System.Drawing.Bitmap)
		End Get
	End Property
	
	'''<summary>
	'''  Looks up a localized resource of type System.Drawing.Bitmap.
	'''</summary>
	Friend Shared ReadOnly Property Remove_users() As Global.System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("Remove users", resourceCulture)
			Return CType(obj,Global.System.Drawing.Bitmap)
		End Get
	End Property
	
	'''<summary>
	'''  Looks up a localized resource of type System.Drawing.Bitmap.
	'''</summary>
	Friend Shared ReadOnly Property Rent_apartment() As Global.System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("Rent apartment", resourceCulture)
			Return CType(obj,Global.System.Drawing.Bitmap)
		End Get
	End Property
	
	'''<summary>
	'''  Looks up a localized resource of type System.Drawing.Bitmap.
	'''</summary>
	Friend Shared ReadOnly Property Repair() As Global.System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("Repair", resourceCulture)
			Return CType(obj,Global.System.Drawing.Bitmap)
		End Get
	End Property
	
	'''<summary>
	'''  Looks up a localized resource of type System.Drawing.Bitmap.
	'''</summary>
	Friend Shared ReadOnly Property Report() As Global.System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("Report", resourceCulture)
			Return CType(obj,Global.System.Drawing.Bitmap)
		End Get
	End Property
	
	'''<summary>
	'''  Looks up a localized resource of type System.Drawing.Bitmap.
	'''</summary>
	Friend Shared ReadOnly Property Reports() As Global.System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("Reports", resourceCulture)
			Return CType(obj,Global.System.Drawing.Bitmap)
		End Get
	End Property
	
	'''<summary>
	'''  Looks up a localized resource of type System.Drawing.Bitmap.
	'''</summary>
	Friend Shared ReadOnly Property Reports_area() As Global.System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("Reports area", resourceCulture)
			Return CType(obj,Global.System.Drawing.Bitmap)
		End Get
	End Property
	
	'''<summary>
	'''  Looks up a localized resource of type System.Drawing.Bitmap.
	'''</summary>
	Friend Shared ReadOnly Property Reports_folder() As Global.System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("Reports folder", resourceCulture)
			Return CType(obj,Global.System.Drawing.Bitmap)
		End Get
	End Property
	
	'''<summary>
	'''  Looks up a localized resource of type System.Drawing.Bitmap.
	'''</summary>
	Friend Shared ReadOnly Property Resources() As Global.System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("Resources", resourceCulture)
			Return CType(obj,Global.System.Drawing.Bitmap)
		End Get
	End Property
	
	'''<summary>
	'''  Looks up a localized resource of type System.Drawing.Bitmap.
	'''</summary>
	Friend Shared ReadOnly Property Restart() As Global.System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("Restart", resourceCulture)
			Return CType(obj,Global.System.Drawing.Bitmap)
		End Get
	End Property
	
	'''<summary>
	'''  Looks up a localized resource of type System.Drawing.Bitmap.
	'''</summary>
	Friend Shared ReadOnly Property Restore_data() As Global.System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("Restore data", resourceCulture)
			Return CType(obj,Global.System.Drawing.Bitmap)
		End Get
	End Property
	
	'''<summary>
	'''  Looks up a localized resource of type System.Drawing.Bitmap.
	'''</summary>
	Friend Shared ReadOnly Property Retiree() As Global.System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("Retiree", resourceCulture)
			Return CType(obj,Global.System.Drawing.Bitmap)
		End Get
	End Property
	
	'''<summary>
	'''  Looks up a localized resource of type System.Drawing.Bitmap.
	'''</summary>
	Friend Shared ReadOnly Property Retort() As Global.System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("Retort", resourceCulture)
			Return CType(obj,Global.System.Drawing.Bitmap)
		End Get
	End Property
	
	'''<summary>
	'''  Looks up a localized resource of type System.Drawing.Bitmap.
	'''</summary>
	Friend Shared ReadOnly Property Revert() As Global.System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("Revert", resourceCulture)
			Return CType(obj,Global.System.Drawing.Bitmap)
		End Get
	End Property
	
	'''<summary>
	'''  Looks up a localized resource of type System.Drawing.Bitmap.
	'''</summary>
	Friend Shared ReadOnly Property RighsRestrictedHS() As Global.System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("RighsRestrictedHS", resourceCulture)
			Return CType(obj,Global.System.Drawing.Bitmap)
		End Get
	End Property
	
	'''<summary>
	'''  Looks up a localized resource of type System.Drawing.Bitmap.
	'''</summary>
	Friend Shared ReadOnly Property Road() As Global.System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("Road", resourceCulture)
			Return CType(obj,Global.System.Drawing.Bitmap)
		End Get
	End Property
	
	'''<summary>
	'''  Looks up a localized resource of type System.Drawing.Bitmap.
	'''</summary>
	Friend Shared ReadOnly Property Robot() As Global.System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("Robot", resourceCulture)
			Return CType(obj,Global.System.Drawing.Bitmap)
		End Get
	End Property
	
	'''<summary>
	'''  Looks up a localized resource of type System.Drawing.Bitmap.
	'''</summary>
	Friend Shared ReadOnly Property Robotics() As Global.System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("Robotics", resourceCulture)
			Return CType(obj,Global.System.Drawing.Bitmap)
		End Get
	End Property
	
	'''<summary>
	'''  Looks up a localized resource of type System.Drawing.Bitmap.
	'''</summary>
	Friend Shared ReadOnly Property Room() As Global.System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("Room", resourceCulture)
			Return CType(obj,Global.System.Drawing.Bitmap)
		End Get
	End Property
	
	'''<summary>
	'''  Looks up a localized resource of type System.Drawing.Bitmap.
	'''</summary>
	Friend Shared ReadOnly Property Rose() As Global.System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("Rose", resourceCulture)
			Return CType(obj,Global.System.Drawing.Bitmap)
		End Get
	End Property
	
	'''<summary>
	'''  Looks up a localized resource of type System.Drawing.Bitmap.
	'''</summary>
	Friend Shared ReadOnly Property RSS() As Global.System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("RSS", resourceCulture)
			Return CType(obj,Global.System.Drawing.Bitmap)
		End Get
	End Property
	
	'''<summary>
	'''  Looks up a localized resource of type System.Drawing.Bitmap.
	'''</summary>
	Friend Shared ReadOnly Property RSS_reader() As Global.System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("RSS reader", resourceCulture)
			Return CType(obj,Global.System.Drawing.Bitmap)
		End Get
	End Property
	
	'''<summary>
	'''  Looks up a localized resource of type System.Drawing.Bitmap.
	'''</summary>
	Friend Shared ReadOnly Property Run() As Global.System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("Run", resourceCulture)
			Return CType(obj,Global.System.Drawing.Bitmap)
		End Get
	End Property
	
	'''<summary>
	'''  Looks up a localized resource of type System.Drawing.Bitmap.
	'''</summary>
	Friend Shared ReadOnly Property Safe() As Global.System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("Safe", resourceCulture)
			Return CType(obj,Global.System.Drawing.Bitmap)
		End Get
	End Property
	
	'''<summary>
	'''  Looks up a localized resource of type System.Drawing.Bitmap.
	'''</summary>
	Friend Shared ReadOnly Property Sale() As Global.System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("Sale", resourceCulture)
			Return CType(obj,Global.System.Drawing.Bitmap)
		End Get
	End Property
	
	'''<summary>
	'''  Looks up a localized resource of type System.Drawing.Bitmap.
	'''</summary>
	Friend Shared ReadOnly Property Satellite() As Global.System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("Satellite", resourceCulture)
			Return CType(obj,Global.System.Drawing.Bitmap)
		End Get
	End Property
	
	'''<summary>
	'''  Looks up a localized resource of type System.Drawing.Bitmap.
	'''</summary>
	Friend Shared ReadOnly Property Save() As Global.System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("Save", resourceCulture)
			Return CType(obj,Global.System.Drawing.Bitmap)
		End Get
	End Property
	
	'''<summary>
	'''  Looks up a localized resource of type System.Drawing.Bitmap.
	'''</summary>
	Friend Shared ReadOnly Property Save_all() As Global.System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("Save all", resourceCulture)
			Return CType(obj,Global.System.Drawing.Bitmap)
		End Get
	End Property
	
	'''<summary>
	'''  Looks up a localized resource of type System.Drawing.Bitmap.
	'''</summary>
	Friend Shared ReadOnly Property Save_as() As Global.System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("Save as", resourceCulture)
			Return CType(obj,Global.System.Drawing.Bitmap)
		End Get
	End Property
	
	'''<summary>
	'''  Looks up a localized resource of type System.Drawing.Bitmap.
	'''</summary>
	Friend Shared ReadOnly Property Save_key() As Global.System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("Save key", resourceCulture)
			Return CType(obj,Global.System.Drawing.Bitmap)
		End Get
	End Property
	
	'''<summary>
	'''  Looks up a localized resource of type System.Drawing.Bitmap.
	'''</summary>
	Friend Shared ReadOnly Property Save_picture() As Global.System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("Save picture", resourceCulture)
			Return CType(obj,Global.System.Drawing.Bitmap)
		End Get
	End Property
	
	'''<summary>
	'''  Looks up a localized resource of type System.Drawing.Bitmap.
	'''</summary>
	Friend Shared ReadOnly Property saveHS() As Global.System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("saveHS", resourceCulture)
			Return CType(obj,Global.System.Drawing.Bitmap)
		End Get
	End Property
	
	'''<summary>
	'''  Looks up a localized resource of type System.Drawing.Bitmap.
	'''</summary>
	Friend Shared ReadOnly Property Scales() As Global.System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("Scales", resourceCulture)
			Return CType(obj,Global.System.Drawing.Bitmap)
		End Get
	End Property
	
	'''<summary>
	'''  Looks up a localized resource of type System.Drawing.Bitmap.
	'''</summary>
	Friend Shared ReadOnly Property Scanner() As Global.System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("Scanner", resourceCulture)
			Return CType(obj,Global.System.Drawing.Bitmap)
		End Get
	End Property
	
	'''<summary>
	'''  Looks up a localized resource of type System.Drawing.Bitmap.
	'''</summary>
	Friend Shared ReadOnly Property Schedule() As Global.System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("Schedule", resourceCulture)
			Return CType(obj,Global.System.Drawing.Bitmap)
		End Get
	End Property
	
	'''<summary>
	'''  Looks up a localized resource of type System.Drawing.Bitmap.
	'''</summary>
	Friend Shared ReadOnly Property Seaport() As Global.System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("Seaport", resourceCulture)
			Return CType(obj,Global.System.Drawing.Bitmap)
		End Get
	End Property
	
	'''<summary>
	'''  Looks up a localized resource of type System.Drawing.Bitmap.
	'''</summary>
	Friend Shared ReadOnly Property Search() As Global.System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("Search", resourceCulture)
			Return CType(obj,Global.System.Drawing.Bitmap)
		End Get
	End Property
	
	'''<summary>
	'''  Looks up a localized resource of type System.Drawing.Bitmap.
	'''</summary>
	Friend Shared ReadOnly Property Search_contact() As Global.System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("Search contact", resourceCulture)
			Return CType(obj,Global.System.Drawing.Bitmap)
		End Get
	End Property
	
	'''<summary>
	'''  Looks up a localized resource of type System.Drawing.Bitmap.
	'''</summary>
	Friend Shared ReadOnly Property Secretary() As Global.System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("Secretary", resourceCulture)
			Return CType(obj,Global.System.Drawing.Bitmap)
		End Get
	End Property
	
	'''<summary>
	'''  Looks up a localized resource of type System.Drawing.Bitmap.
	'''</summary>
	Friend Shared ReadOnly Property Send_message() As Global.System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("Send message", resourceCulture)
			Return CType(obj,Global.System.Drawing.Bitmap)
		End Get
	End Property
	
	'''<summary>
	'''  Looks up a localized resource of type System.Drawing.Bitmap.
	'''</summary>
	Friend Shared ReadOnly Property SEO() As Global.System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("SEO", resourceCulture)
			Return CType(obj,Global.System.Drawing.Bitmap)
		End Get
	End Property
	
	'''<summary>
	'''  Looks up a localized resource of type System.Drawing.Bitmap.
	'''</summary>
	Friend Shared ReadOnly Property Server() As Global.System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("Server", resourceCulture)
			Return CType(obj,Global.System.Drawing.Bitmap)
		End Get
	End Property
End Class
