Option Strict On
Option Explicit On


Namespace My.Resources
    
    '''<summary>
    '''  Eine stark typisierte Ressourcenklasse zum Suchen von lokalisierten Zeichenfolgen usw.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "16.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(), _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        '''<summary>
        '''  Gibt die zwischengespeicherte ResourceManager-Instanz zurück, die von dieser Klasse verwendet wird.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("Kassenbuch7x.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        '''<summary>
        '''  Überschreibt die CurrentUICulture-Eigenschaft des aktuellen Threads für alle
        '''  Ressourcenzuordnungen, die diese stark typisierte Ressourcenklasse verwenden.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        Friend ReadOnly Property brasilien() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("brasilien", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property china() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("china", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property deutschland() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("deutschland", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property en_AU_australien() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("en_AU_australien", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property en_NZ_neuseeland() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("en_NZ_neuseeland", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property en_PH_philippinen() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("en_PH_philippinen", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property en_US_usa() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("en_US_usa", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property en_ZA_suedafrika() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("en_ZA_suedafrika", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property es_AR_argentinien() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("es_AR_argentinien", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property es_MX_mexiko() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("es_MX_mexiko", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ES_spanien() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ES_spanien", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property es_UY_uruguay() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("es_UY_uruguay", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property es_VE_venezuela() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("es_VE_venezuela", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property frankreich() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("frankreich", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property grossbritannien() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("grossbritannien", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property italien() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("italien", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property japan() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("japan", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property LupeR() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("LupeR", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property niederlande() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("niederlande", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property norwegen() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("norwegen", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property panama() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("panama", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property peru() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("peru", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property portugal() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("portugal", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property russland() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("russland", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property saudi_arabien() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("saudi-arabien", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property schweden() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("schweden", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property serbien() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("serbien", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property suedkorea() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("suedkorea", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property thailand() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("thailand", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tuerkei() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("tuerkei", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
