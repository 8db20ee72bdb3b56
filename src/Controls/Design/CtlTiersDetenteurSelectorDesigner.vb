' Provides the design-time smart-tag panel for a TiersDetenteurSelector control, using the same
' pattern as the organisme selector. The designer passes the designed control to a
' TiersDetenteurSelectorActionList. That list reads five properties directly from the control and
' writes them through TypeDescriptor, so the edits are tracked by the designer. All five items
' appear under a single "Apparence" header.
Imports System
Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports System.Windows.Forms
Imports System.Windows.Forms.Design
Imports GallaTor.Winforms.KryptonToolkit.Controls

Namespace Controls.Design
    ''' <summary>
    ''' Component must be a TiersDetenteurSelector; the getters cast to that type and throw for
    ''' anything else.
    ''' </summary>
    Friend NotInheritable Class TiersDetenteurSelectorActionList
        Inherits DesignerActionList

        Public Sub New(ByVal component As System.ComponentModel.IComponent)
            MyBase.New(component)
        End Sub

        Public Property BackStyleType() As BackStyleType
            Get
                Return CType(Component, TiersDetenteurSelector).BackStyleType
            End Get
            Set(ByVal value As BackStyleType)
                ' Writing through the descriptor instead of the property setter gives the designer
                ' change notifications, which enable undo and code serialization. A property name
                ' that does not exist on the control makes the indexer return Nothing, so the
                ' SetValue call would fail.
                TypeDescriptor.GetProperties(Component)("BackStyleType").SetValue(Component, value)
            End Set
        End Property

        Public Property DisplayMode() As CtlDetenteurDisplayMode
            Get
                Return CType(Component, TiersDetenteurSelector).DisplayMode
            End Get
            Set(ByVal value As CtlDetenteurDisplayMode)
                ' DisplayMode takes a CtlDetenteurDisplayMode here, not the
                ' CtlOrganismeDisplayMode used by the organisme selector, even though both lists
                ' show the same property name.
                TypeDescriptor.GetProperties(Component)("DisplayMode").SetValue(Component, value)
            End Set
        End Property

        Public Property ListeEnabled() As Boolean
            Get
                Return CType(Component, TiersDetenteurSelector).ListeEnabled
            End Get
            Set(ByVal value As Boolean)
                TypeDescriptor.GetProperties(Component)("ListeEnabled").SetValue(Component, value)
            End Set
        End Property

        Public Property ShowLabel() As Boolean
            Get
                Return CType(Component, TiersDetenteurSelector).ShowLabel
            End Get
            Set(ByVal value As Boolean)
                TypeDescriptor.GetProperties(Component)("ShowLabel").SetValue(Component, value)
            End Set
        End Property

        Public Property Titre() As String
            Get
                Return CType(Component, TiersDetenteurSelector).Titre
            End Get
            Set(ByVal value As String)
                TypeDescriptor.GetProperties(Component)("Titre").SetValue(Component, value)
            End Set
        End Property

        ''' <summary>
        ''' The panel order comes from the order of the Add calls here, not from the order in which
        ''' the properties are declared. DisplayMode is declared second but is listed last.
        ''' </summary>
        Public Overrides Function GetSortedActionItems() As DesignerActionItemCollection
            Dim items As New DesignerActionItemCollection
            items.Add(New DesignerActionHeaderItem("Apparence", "Apparence"))
            items.Add(New DesignerActionPropertyItem("BackStyleType", "BackStyleType", "Apparence", "Définissez le style fond du contrôle"))
            items.Add(New DesignerActionPropertyItem("ListeEnabled", "ListeEnabled", "Apparence", "Définissez si le contrôle est activé"))
            items.Add(New DesignerActionPropertyItem("ShowLabel", "ShowLabel", "Apparence", "Définissez si le titre est affiché"))
            items.Add(New DesignerActionPropertyItem("Titre", "Titre", "Apparence", "Titre affiché"))
            ' The category "Apparence" ties this item to the header added at the top of the
            ' method.
            items.Add(New DesignerActionPropertyItem("DisplayMode", "DisplayMode", "Apparence", "Définissez le type d'information affichée"))
            Return items
        End Function

    End Class

    Friend NotInheritable Class TiersDetenteurSelectorDesigner
        Inherits ControlDesigner

        Public Overrides ReadOnly Property ActionLists() As DesignerActionListCollection
            Get
                Dim actionListCollection As New DesignerActionListCollection
                ' The list built here is the only customization this designer adds to
                ' ControlDesigner.
                actionListCollection.Add(New TiersDetenteurSelectorActionList(Control))
                Return actionListCollection
            End Get
        End Property

    End Class

End Namespace
