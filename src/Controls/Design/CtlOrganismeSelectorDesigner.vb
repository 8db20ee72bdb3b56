' Provides the design-time smart-tag panel for an OrganismeSelector control.
' OrganismeSelectorDesigner hands the designed control to a new OrganismeSelectorActionList. That
' list exposes six of the control's properties and arranges them into two groups in
' GetSortedActionItems. Reads go straight to the control, while writes pass through its property
' descriptors so the designer host registers each change.
Imports System
Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports System.Windows.Forms
Imports System.Windows.Forms.Design
Imports GallaTor.Winforms.KryptonToolkit.Controls

Namespace Controls.Design
    ''' <summary>
    ''' The getters cast Component to OrganismeSelector, so attaching this list to any other
    ''' component type makes them throw InvalidCastException.
    ''' </summary>
    Friend NotInheritable Class OrganismeSelectorActionList
        Inherits DesignerActionList

        ''' <summary>
        ''' The base class keeps component as Component, which every property below reads and
        ''' writes.
        ''' </summary>
        Public Sub New(ByVal component As System.ComponentModel.IComponent)
            MyBase.New(component)
        End Sub

        Public Property BackStyleType() As BackStyleType
            Get
                Return CType(Component, OrganismeSelector).BackStyleType
            End Get
            Set(ByVal value As BackStyleType)
                ' Setting through the PropertyDescriptor rather than assigning the property
                ' directly lets the designer's change service record the edit, so it can be undone
                ' and is serialized into the form's designer code. The lookup is by name, so this
                ' string must match the control's property name exactly.
                TypeDescriptor.GetProperties(Component)("BackStyleType").SetValue(Component, value)
            End Set
        End Property

        Public Property ListeEnabled() As Boolean
            Get
                Return CType(Component, OrganismeSelector).ListeEnabled
            End Get
            Set(ByVal value As Boolean)
                TypeDescriptor.GetProperties(Component)("ListeEnabled").SetValue(Component, value)
            End Set
        End Property

        Public Property ShowLabel() As Boolean
            Get
                Return CType(Component, OrganismeSelector).ShowLabel
            End Get
            Set(ByVal value As Boolean)
                TypeDescriptor.GetProperties(Component)("ShowLabel").SetValue(Component, value)
            End Set
        End Property

        Public Property Titre() As String
            Get
                Return CType(Component, OrganismeSelector).Titre
            End Get
            Set(ByVal value As String)
                TypeDescriptor.GetProperties(Component)("Titre").SetValue(Component, value)
            End Set
        End Property

        Public Property DisplayMode() As CtlOrganismeDisplayMode
            Get
                Return CType(Component, OrganismeSelector).DisplayMode
            End Get
            Set(ByVal value As CtlOrganismeDisplayMode)
                TypeDescriptor.GetProperties(Component)("DisplayMode").SetValue(Component, value)
            End Set
        End Property

        Public Property LoadMode() As CtlOrganismeLoadMode
            Get
                Return CType(Component, OrganismeSelector).LoadMode
            End Get
            Set(ByVal value As CtlOrganismeLoadMode)
                TypeDescriptor.GetProperties(Component)("LoadMode").SetValue(Component, value)
            End Set
        End Property

        ''' <summary>
        ''' The first argument of each DesignerActionPropertyItem must name a public property of
        ''' this list. The third must equal a header's category string for the item to appear under
        ''' that header.
        ''' </summary>
        Public Overrides Function GetSortedActionItems() As DesignerActionItemCollection
            Dim items As New DesignerActionItemCollection

            items.Add(New DesignerActionHeaderItem("Apparence", "Apparence"))
            items.Add(New DesignerActionPropertyItem("BackStyleType", "BackStyleType", "Apparence", "Définissez le style fond du contrôle"))
            items.Add(New DesignerActionPropertyItem("ListeEnabled", "ListeEnabled", "Apparence", "Définissez si le contrôle est activé lorqu'il contient plus d'un organisme"))
            items.Add(New DesignerActionPropertyItem("ShowLabel", "ShowLabel", "Apparence", "Définissez si le titre est affiché"))
            items.Add(New DesignerActionPropertyItem("Titre", "Titre", "Apparence", "Titre affiché"))
            items.Add(New DesignerActionPropertyItem("DisplayMode", "DisplayMode", "Apparence", "Définissez le mode d'affichage du contrôle"))

            ' The header displays "Comportement au chargement", but LoadMode joins it through the
            ' key "LoadComportement", not through the visible text.
            items.Add(New DesignerActionHeaderItem("Comportement au chargement", "LoadComportement"))
            items.Add(New DesignerActionPropertyItem("LoadMode", "LoadMode", "LoadComportement", "Définissez le comportement du contrôle pour charger les organismes"))
            Return items
        End Function

    End Class

    Friend NotInheritable Class OrganismeSelectorDesigner
        Inherits ControlDesigner

        Public Overrides ReadOnly Property ActionLists() As DesignerActionListCollection
            Get
                Dim actionListCollection As New DesignerActionListCollection
                ' Control is the control being designed and becomes the list's Component. Each
                ' read of ActionLists builds a fresh collection and list.
                actionListCollection.Add(New OrganismeSelectorActionList(Control))
                Return actionListCollection
            End Get
        End Property

    End Class

End Namespace
