Namespace My.Resources

    '''<summary>
    '''  Resursu klase ar nosaukumiem ligzdotas, "stipras" rakstzīmju virknes u.c., kas tiek meklētas un atgrieztas.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Friend Class ikonas

        Friend Sub New()
            MyBase.New()
        End Sub

        Private Shared resourceMan As Global.System.Resources.ResourceManager

        Private Shared resourceCulture As Global.System.Globalization.CultureInfo

        '''<summary>
        '''  Atgriež kešatmiņā glabāto šīs klases izmantoto instanci ResourceManager.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("Zalktis.ikonas", GetType(ikonas).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        '''<summary>
        '''  Iestata CurrentUICulture īpašību visām tā resursu meklēšanas izsaukumiem, izmantojot šo
        '''  ciešu klases resursu.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        '''<summary>
        '''  Meklē lokalizētu resursu, kas ir līdzīgs System.Drawing.Bitmap tipa.
        '''</summary>
        Friend Shared ReadOnly Property CheckGrammarHS() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("CheckGrammarHS", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Meklē lokalizētu resursu, kas ir līdzīgs System.Drawing.Bitmap tipa.
        '''</summary>
        Friend Shared ReadOnly Property CopyHS() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("CopyHS", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Meklē lokalizētu resursu, kas ir līdzīgs System.Drawing.Bitmap tipa.
        '''</summary>
        Friend Shared ReadOnly Property DeleteHS() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DeleteHS", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Meklē lokalizētu resursu, kas ir līdzīgs System.Drawing.Bitmap tipa.
        '''</summary>
        Friend Shared ReadOnly Property Edit_UndoHS() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Edit_UndoHS", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Meklē lokalizētu resursu, kas ir līdzīgs System.Drawing.Bitmap tipa.
        '''</summary>
        Friend Shared ReadOnly Property EMailHS() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("EMailHS", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Meklē lokalizētu resursu, kas ir līdzīgs System.Drawing.Bitmap tipa.
        '''</summary>
        Friend Shared ReadOnly Property EnvelopeHS() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("EnvelopeHS", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Meklē lokalizētu resursu, kas ir līdzīgs System.Drawing.Bitmap tipa.
        '''</summary>
        Friend Shared ReadOnly Property Excel_48() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Excel_48", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Meklē lokalizētu resursu, kas ir līdzīgs System.Drawing.Bitmap tipa.
        '''</summary>
        Friend Shared ReadOnly Property FillDownHS() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("FillDownHS", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Meklē lokalizētu resursu, kas ir līdzīgs System.Drawing.Bitmap tipa.
        '''</summary>
        Friend Shared ReadOnly Property NewDocumentHS() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("NewDocumentHS", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Meklē lokalizētu resursu, kas ir līdzīgs System.Drawing.Bitmap tipa.
        '''</summary>
        Friend Shared ReadOnly Property NewReportHS() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("NewReportHS", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Meklē lokalizētu resursu, kas ir līdzīgs System.Drawing.Bitmap tipa.
        '''</summary>
        Friend Shared ReadOnly Property PrintPreviewHS() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PrintPreviewHS", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Meklē lokalizētu resursu, kas ir līdzīgs System.Drawing.Bitmap tipa.
        '''</summary>
        Friend Shared ReadOnly Property RighsRestrictedHS() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RighsRestrictedHS", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Meklē lokalizētu resursu, kas ir līdzīgs System.Drawing.Bitmap tipa.
        '''</summary>
        Friend Shared ReadOnly Property saveHS() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("saveHS", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Meklē lokalizētu resursu, kas ir līdzīgs System.Drawing.Bitmap tipa.
        '''</summary>
        Friend Shared ReadOnly Property demo() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("demo", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Meklē lokalizētu resursu, kas ir līdzīgs System.Drawing.Bitmap tipa.
        '''</summary>
        Friend Shared ReadOnly Property demoversija() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("demoversija", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Meklē lokalizētu resursu, kas ir līdzīgs System.Drawing.Bitmap tipa.
        '''</summary>
        Friend Shared ReadOnly Property apmaciba() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("apmaciba", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
    End Class
End Namespace
