' Wraps a titled combo box in a user control that lists organisations and reports which one is
' selected. LoadMode decides which organisations are listed: all of them, all but external ones,
' those allowed for the current user, or those of the assigned Comptabilite. DisplayMode picks the
' short or long label, and changing either of these, or Comptabilite, rebuilds the list through
' LoadOrganismes. Appearance settings are kept in fields and copied onto the inner combo by
' MajControl. A selection coming from the combo or from the Organisme setter goes through
' OnOrganismeChanged, which caches it and raises OrganismeChanged only on a real change.
Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports GallaTor.ComponentModel
Imports GallaTor.Winforms.KryptonToolkit.Controls
Imports GallaTor.UI.Core
Imports GallaTor.UI.Specialized
Imports Lordaren.Apps.GestIpg
Imports Lordaren.Authentication.Entities
Imports Lordaren.Winforms.KryptonToolkit.Controls.Design
Imports Lordaren.InterServices.Objets
Imports Microsoft.Extensions.DependencyInjection

Namespace Controls
<Designer(GetType(OrganismeSelectorDesigner))>
<DefaultEvent("OrganismeChanged")>
Public NotInheritable Class OrganismeSelector
    Inherits KryptonUserControl

#Region "Contructeur / Destructeur"

    ''' <summary>
    ''' Defaults are stored before LoadOrganismes runs. Because LoadMode starts as NonDefini, this
    ''' first load never fills the list. Items appear only once a caller sets LoadMode.
    ''' </summary>
    Public Sub New()
        Me.InitializeComponent()
        Me._ListeEnabled = True
        Me._Titre = "Organisme"
        Me._ShowLabel = True
        Me._BackStyleType = BackStyleType.Standard
        Me._DisplayMode = CtlOrganismeDisplayMode.LibelleCourt
        Me._LoadMode = CtlOrganismeLoadMode.NonDefini
        MyBase.Enabled = True

        ' The control's height is locked to the inner combo's height here and again in OnResize.
        Me.Height = Me.cmbOrganisme.Height
        Me._CurrentOrganisme = Nothing
        LoadOrganismes()
        MajControl()
    End Sub

    ''' <summary>
    ''' Shadows the base Focus so that keyboard focus goes straight to the inner combo.
    ''' </summary>
    Public Shadows Sub Focus()
        Me.cmbOrganisme.Focus()
    End Sub

#End Region

#Region "Evénement DPS"

    'Evénement pour le changement d'Organisme du composant

    <Category("Données")>
    <Description("Evénement associé au changement d'organisme")>
    <Browsable(True)>
    Public Event OrganismeChanged As EventHandler

    ''' <summary>
    ''' This is the single point that updates _CurrentOrganisme, and the Organisme getter returns
    ''' that field. The previous value is compared using the type's own inequality operator.
    ''' </summary>
    Private Sub OnOrganismeChanged(e As EventArgs)

        ' NB: l'objet de sauvegarde n'est ici que pour garder une trace de la précédente valeur de l'instance
        ' ce qui nous permet de tester si l'Organisme a réellement changé avant de provoquer des comportements illogiques (ré-activation d'événement, etc.)
        Dim Ancien As Organisme = Me._CurrentOrganisme
        Me._CurrentOrganisme = Me.cmbOrganisme.GiveSelectedModel(Of Organisme)
        ' The Organisme setter changes SelectedValue and then calls this method, and the combo's
        ' ValueChanged can also call it. Comparing with the cached value means subscribers receive
        ' one notification per actual change.
        If Ancien <> Me._CurrentOrganisme Then
            RaiseEvent OrganismeChanged(Me, e)
        End If
    End Sub

#End Region

#Region "Overrides"

    ''' <summary>
    ''' Set only while OnResize forces the height, so that the nested resize it triggers is ignored.
    ''' </summary>
    Private _Resizing As Boolean

    ''' <summary>
    ''' Writing Height re-enters OnResize. Because the flag is set, the inner call does nothing, and
    ''' the outer call alone runs the base handler. For example, if the designer drags the height to
    ''' 50 while the combo is 21 high, the control snaps back to 21 and the base handler runs once.
    ''' </summary>
    Protected Overrides Sub OnResize(e As EventArgs)

        If Not Me._Resizing Then
            If Me.Height <> Me.cmbOrganisme.Height Then
                Me._Resizing = True
                Me.Height = Me.cmbOrganisme.Height
                Me._Resizing = False
            End If
            MyBase.OnResize(e)
        End If

    End Sub

#End Region

#Region "Propriétés ""Control"""

    Private _ListeEnabled As Boolean

    ''' <summary>Propriete d'activation de la liste si true la liste sera accessible sinon en lecture seule</summary>
    <Browsable(True)>
    <Category("Apparence")>
    <DefaultValue(True)>
    <Bindable(True)>
    Public Overloads Property ListeEnabled() As Boolean
        Get
            Return _ListeEnabled
        End Get
        Set(value As Boolean)
            _ListeEnabled = value
            MajControl()
        End Set
    End Property

    Private _Titre As String

    ''' <summary>Titre du composant</summary>
    <Browsable(True)>
    <Category("Apparence")>
    <DefaultValue("Organisme")>
    <Bindable(True)>
    Public Overloads Property Titre() As String
        Get
            Return _Titre
        End Get
        Set(value As String)
            _Titre = value
            MajControl()
        End Set
    End Property

    Private _ShowLabel As Boolean

    ''' <summary>Propriete permetant l'affichage du contrôle</summary>
    <Browsable(True)>
    <Category("Apparence")>
    <DefaultValue(True)>
    <Bindable(True)>
    Public Overloads Property ShowLabel As Boolean
        Get
            Return _ShowLabel
        End Get
        Set(value As Boolean)
            _ShowLabel = value
            MajControl()
        End Set
    End Property

    Private _BackStyleType As BackStyleType
    ''' <summary>Style du fond du composant (blanc, jaune, rose...)</summary>
    <Browsable(True)>
    <Category("Apparence")>
    <DefaultValue(BackStyleType.Standard)>
    <Bindable(True)>
    Public Overloads Property BackStyleType() As BackStyleType
        Get
            Return _BackStyleType
        End Get
        Set(value As BackStyleType)
            _BackStyleType = value
            MajControl()
        End Set
    End Property

    Private _DisplayMode As CtlOrganismeDisplayMode

    <Browsable(True)>
    <Category("Apparence")>
    <DefaultValue(CtlOrganismeDisplayMode.LibelleCourt)>
    <Bindable(False)>
    Public Property DisplayMode As CtlOrganismeDisplayMode
        Get
            Return _DisplayMode
        End Get
        Set(value As CtlOrganismeDisplayMode)
            ' The list is rebuilt only when the value really changes. Assigning the same mode
            ' again keeps the current items and selection.
            If Not Object.Equals(Me._DisplayMode, value) Then
                Me._DisplayMode = value
                Me.LoadOrganismes()
            End If
        End Set
    End Property

    Private _LoadMode As CtlOrganismeLoadMode

    <Browsable(True)>
    <Category("Apparence")>
    <DefaultValue(CtlOrganismeLoadMode.NonDefini)>
    <Bindable(False)>
    Public Property LoadMode As CtlOrganismeLoadMode
        Get
            Return _LoadMode
        End Get
        Set(value As CtlOrganismeLoadMode)
            ' Each setter reloads on its own, so LoadMode and Comptabilite can be assigned in
            ' either order. With SelonComptabilite, the list stays empty until a non-null
            ' Comptabilite is set.
            If Not Object.Equals(Me._LoadMode, value) Then
                Me._LoadMode = value
                Me.LoadOrganismes()
            End If
        End Set
    End Property

#End Region

#Region "Propriétés Métier"

    ''' <summary>Organisme contenu dans un contrôle</summary>

    <Browsable(False)>
    <Category("Données")>
    <Bindable(True)>
    <ComponentModel.DesignerSerializationVisibility(ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property Organisme As Organisme
        Get
            Return Me._CurrentOrganisme
        End Get
        Set(value As Organisme)
            ' Assigning Nothing is ignored, so the current selection cannot be cleared this way.
            ' Otherwise the combo is positioned by IdOrganisme, and the cached value is then
            ' refreshed from the combo's selected model.
            If value IsNot Nothing Then
                Me.cmbOrganisme.SelectedValue = value.IdOrganisme
                Me.OnOrganismeChanged(EventArgs.Empty)
            End If
        End Set
    End Property
    Private _CurrentOrganisme As Organisme

    <Browsable(False)>
    <Category("Données")>
    <Bindable(True)>
    <ComponentModel.DesignerSerializationVisibility(ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property Comptabilite As Comptabilite
        Get
            Return Me._InitComptabilite
        End Get
        Set(value As Comptabilite)
            ' Comptabilite matters only when LoadMode is SelonComptabilite, but every change still
            ' triggers a reload.
            If Not Object.Equals(Me._InitComptabilite, value) Then
                Me._InitComptabilite = value
                LoadOrganismes()
            End If
        End Set
    End Property
    Private _InitComptabilite As Comptabilite

#End Region

#Region "Méthodes publiques"

    ''' <summary>
    ''' After selecting the first entry, each data binding is written out immediately and the
    ''' control is validated. This pushes the new value to the bound source at once rather than
    ''' waiting for focus to leave.
    ''' </summary>
    Public Sub SelectFirstItem()

        Me.cmbOrganisme.SelectFirstItem()

        '.NET Core 3.0 Patch pour la MAJ des DataBindings
        '(évite qu'ils ne soient repassés à l'ancienne valeur lors du clic sur un autre contrôle)
        For Each binding As Binding In Me.DataBindings
            binding.WriteValue()
        Next
        Me.Validate()

    End Sub

#End Region

#Region "Méthodes privées"

    ''' <summary>
    ''' Nothing is loaded in the designer, or when no user can be obtained from the runtime settings
    ''' service. In both cases the existing items are left untouched.
    ''' </summary>
    Private Sub LoadOrganismes()

        If Not Me.IsDesignerHosted Then

            Dim InitOrganisme As Organisme = Me._CurrentOrganisme
            Dim CurrentUser As User = Nothing
            If Me.Services IsNot Nothing Then
                CurrentUser = Me.Services.GetRequiredService(Of GestIpgRuntimeSettings).User
            End If
            If CurrentUser Is Nothing Then
                Exit Sub
            End If

            ' The combo is cleared before the mode is checked. So the NonDefini and unknown modes,
            ' and SelonComptabilite without a Comptabilite, all leave an empty list and return
            ' before MajControl runs.
            Me.cmbOrganisme.Clear()

            Dim ListeOrganismes As OrganismeCollection

            Select Case Me._LoadMode

                Case CtlOrganismeLoadMode.NonDefini
                    Exit Sub

                Case CtlOrganismeLoadMode.ToutOrganisme
                    ListeOrganismes = OrganismeCollection.GetOrganismeCollection()

                Case CtlOrganismeLoadMode.ToutOrganismeSaufExterne
                    ListeOrganismes = OrganismeCollection.GetOrganismeCollection(False)

                Case CtlOrganismeLoadMode.UtiliserContexteSecurite
                    ListeOrganismes = CurrentUser.GiveAllowedOrganismes()

                Case CtlOrganismeLoadMode.SelonComptabilite
                    If Me._InitComptabilite IsNot Nothing Then
                        ListeOrganismes = OrganismeCollection.GetOrganismeCollection(Me._InitComptabilite)
                    Else
                        Exit Sub
                    End If

                Case Else
                    Exit Sub

            End Select

            Dim ComboItems As New StringComboItemCollection

            ' Each item is keyed by IdOrganisme, and the Organisme itself is attached as the
            ' model. NonDefini falls back to the short label.
            For Each Org As Organisme In ListeOrganismes
                Select Case Me._DisplayMode
                    Case CtlOrganismeDisplayMode.NonDefini, CtlOrganismeDisplayMode.LibelleCourt
                        ComboItems.Add(Org.IdOrganisme, Org.LibelleCourt, Org)

                    Case CtlOrganismeDisplayMode.LibelleLong
                        ComboItems.Add(Org.IdOrganisme, Org.LibelleLong, Org)

                    Case Else
                        ' Any display mode other than the three handled ones fails the whole load
                        ' with this exception.
                        Throw New InvalidOperationException(String.Format("La valeur '{0}' n'est pas prise en charge dans le contrôle '{1}'.", Me._DisplayMode, Me.Name))

                End Select
            Next

            Dim FirstOrganisme As Organisme = Nothing
            ' The default selection comes from two candidates, each kept only if it is present in
            ' the loaded list. First the user's own organisation, then the one that was selected
            ' before the reload, with the latter winning. For example, if the user belongs to A
            ' and B was selected, reloading a list that contains both selects B, while a list
            ' without B selects A.
            Dim CurrentOrganisme As Organisme = CurrentUser.GiveOrganisme()

            If CurrentOrganisme IsNot Nothing Then
                If ListeOrganismes.Contains(CurrentOrganisme) Then
                    FirstOrganisme = CurrentOrganisme
                End If
            End If

            'Si l'utilisateur courant possède l'Organisme voulu, alors il est prioritaire dans la sélection par défaut...
            If InitOrganisme IsNot Nothing Then
                If ListeOrganismes.Contains(InitOrganisme) Then
                    FirstOrganisme = InitOrganisme
                End If
            End If

            ' When neither candidate is in the list, the combo is initialised without a preset
            ' value, and its own default applies.
            If FirstOrganisme Is Nothing Then
                Me.cmbOrganisme.Initialize(ComboItems)
            Else
                Me.cmbOrganisme.Initialize(ComboItems, FirstOrganisme.IdOrganisme)
            End If

        End If

        MajControl()
    End Sub

    ''' <summary>
    ''' Copies every appearance field onto the inner combo and applies the background style to the
    ''' control itself. This keeps both in step after any property change.
    ''' </summary>
    Private Sub MajControl()

        Me.cmbOrganisme.ListeEnabled = Me._ListeEnabled
        Me.cmbOrganisme.Titre = Me._Titre
        Me.cmbOrganisme.ShowLabel = Me._ShowLabel
        Me.cmbOrganisme.BackStyleType = Me._BackStyleType

        MyBase.BackStyleType = Me._BackStyleType

    End Sub

#End Region

#Region "Evénements de la classe"

    ''' <summary>
    ''' Every value change in the combo is routed through OnOrganismeChanged, so the cached
    ''' Organisme stays current even when the user picks an entry directly.
    ''' </summary>
    Private Sub cmbOrganisme_ValueChanged(sender As Object, e As EventArgs) Handles cmbOrganisme.ValueChanged

        Me.OnOrganismeChanged(EventArgs.Empty)

    End Sub

#End Region

End Class
End Namespace
