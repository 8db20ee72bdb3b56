Imports System.ComponentModel

Namespace Controls

    '''<summary>
    '''  Une classe de ressource fortement typ�e destin�e, entre autres, � la consultation des cha�nes localis�es.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "17.0.0.0"), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()>
    Friend Class Lordaren_Winforms_Krypton_Controls

        Private Shared resourceMan As Global.System.Resources.ResourceManager

        Private Shared resourceCulture As Global.System.Globalization.CultureInfo

        <Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")>
        Friend Sub New()
            MyBase.New()
        End Sub

        '''<summary>
        '''  Retourne l'instance ResourceManager mise en cache utilis�e par cette classe.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("Lordaren_Winforms_Krypton_Controls", GetType(Lordaren_Winforms_Krypton_Controls).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        '''<summary>
        '''  Remplace la propri�t� CurrentUICulture du thread actuel pour toutes
        '''  les recherches de ressources � l'aide de cette classe de ressource fortement typ�e.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>
        Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property

        '''<summary>
        '''  Recherche une ressource localis�e de type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Bovin() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Bovin", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localis�e de type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Caprin() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Caprin", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localis�e de type System.Drawing.Icon semblable � (Ic�ne).
        '''</summary>
        Friend Shared ReadOnly Property Cochon() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("Cochon", resourceCulture)
                Return CType(obj, System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localis�e de type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Enveloppe() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Enveloppe", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localis�e de type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Etoile() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Etoile", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localis�e de type System.Drawing.Icon semblable � (Ic�ne).
        '''</summary>
        Friend Shared ReadOnly Property flag_red() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("flag_red", resourceCulture)
                Return CType(obj, System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localis�e de type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Ignore_Red() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Ignore_Red", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localis�e de type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property LogoCA() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("LogoCA", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localis�e de type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Mouton() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Mouton", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localis�e de type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Telephone() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Telephone", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Recherche une ressource localis�e de type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Volaille() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Volaille", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
    End Class
End Namespace
