' A user control that wraps the combo box cmbDetenteur, lists the holders derived from a base
' Tiers and reports which one is selected. Setting BaseTiers directly or through SelectedTiers or
' SelectedNumeroTiers rebuilds the list in LoadDetenteurs. That method keys items by
' TiersUniqueId, picks their labels from DisplayMode and initializes the combo. Selection changes
' made in the combo, and selections set from code, both go through OnDetenteurChanged, which
' caches the chosen Tiers and raises DetenteurChanged only when it differs. MajControl pushes the
' appearance properties to the combo after each change, and OnResize keeps the control's height
' equal to the combo's.
Imports System.ComponentModel
Imports Lordaren.Core.Entities
Imports Lordaren.Legacy.Core.Logic
Imports Lordaren.InterServices.Objets
Imports GallaTor.UI.Core
Imports GallaTor.UI.Specialized
Imports GallaTor.Winforms.KryptonToolkit.Controls
Imports Microsoft.Extensions.DependencyInjection
Namespace Controls
<Designer(GetType(Lordaren.Winforms.KryptonToolkit.Controls.Design.TiersDetenteurSelectorDesigner)), DefaultEvent("DetenteurChanged")>
Public NotInheritable Class TiersDetenteurSelector : Inherits KryptonUserControl

#Region " CONSTRUCTEUR "
    Public Sub New()
        ' Cet appel est requis par le concepteur.
        InitializeComponent()

        ' Ajoutez une initialisation quelconque après l'appel InitializeComponent().
        _ListeEnabled = True
        _Titre = "Détenteur"
        _ShowLabel = True
        _BackStyleType = BackStyleType.NormalBackStyle
        MyBase.Enabled = True
        ' The control's height always follows the combo's; OnResize enforces this for later
        ' resizes.
        MyBase.Height = cmbDetenteur.Height
        _CurrentDetenteur = Nothing
        ' With no base Tiers yet, this yields an empty list, and nothing is loaded at all while
        ' hosted in the designer.
        LoadDetenteurs()

        MajControl()
    End Sub

#End Region

#Region " DECLARATIONS DES VARIABLES "

    ''' <summary>
    ''' _BaseTiers drives which holders are loaded, _CurrentDetenteur caches the last selection
    ''' reported, and _ColDetenteurs is the loaded list searched by SelectDetenteurActif.
    ''' </summary>
    Private _BaseTiers As Tiers
    Private _CurrentDetenteur As Tiers
    Private _ColDetenteurs As TiersCollection
    Private _ListeEnabled As Boolean
    Private _Titre As String
    Private _ShowLabel As Boolean
    Private _BackStyleType As BackStyleType
    Private _DisplayMode As CtlDetenteurDisplayMode

#End Region

#Region " EVENEMENTS DU CONTROLE "

    ''' <summary>
    ''' Guards OnResize against re-entry, since setting Height inside it raises another resize.
    ''' </summary>
    Private _Resizing As Boolean

    <Category("Données"), Description("Evénement associé au changement de Détenteur"), Browsable(True)>
    Public Event DetenteurChanged As EventHandler

#End Region

#Region " EVENEMENTS PRIVES "
    ''' <summary>
    ''' Tooltip is only replaced when the combo shows text, so an empty selection keeps the previous
    ''' tooltip.
    ''' </summary>
    Private Sub OnDetenteurChanged(e As EventArgs)
        ' Mise à jour du Tooltip
        If Not IsNothing(cmbDetenteur.Text) AndAlso Not String.IsNullOrEmpty(cmbDetenteur.Text) Then
            Me.toolTipCombo.SetToolTip(cmbDetenteur, cmbDetenteur.Text)
        End If
        Dim OldDetenteur As Tiers = _CurrentDetenteur
        _CurrentDetenteur = cmbDetenteur.GiveSelectedModel(Of Tiers)()
        ' The event fires only on a real change using the Tiers inequality operator. If setting
        ' SelectedValue already triggered ValueChanged, the explicit call that follows finds no
        ' difference and raises nothing a second time.
        If OldDetenteur <> _CurrentDetenteur Then
            RaiseEvent DetenteurChanged(Me, e)
        End If

    End Sub

#End Region

#Region " METHODES SURCHARGEES "
    ''' <summary>
    ''' Hides the base Focus so focus goes straight to the inner combo.
    ''' </summary>
    Public Overloads Sub Focus()
        cmbDetenteur.Focus()
    End Sub

    Protected Overrides Sub OnResize(ByVal e As EventArgs)
        ' The nested resize caused by the height correction skips MyBase.OnResize, and the outer
        ' call then runs it once.
        If Not _Resizing Then
            If MyBase.Height <> cmbDetenteur.Height Then
                _Resizing = True
                MyBase.Height = cmbDetenteur.Height
                _Resizing = False
            End If

            MyBase.OnResize(e)
        End If

    End Sub


#End Region

#Region "Propriétés du contrôle"

    <Browsable(True), Category("Apparence"),
    DefaultValue(True),
    Bindable(True)>
    Public Property ListeEnabled() As Boolean
        Get
            Return _ListeEnabled
        End Get

        Set(ByVal Value As Boolean)
            _ListeEnabled = Value
            MajControl()
        End Set

    End Property

    <Browsable(True), Category("Apparence"),
     DefaultValue("Détenteur"),
     Bindable(True)>
    Public Property Titre() As String
        Get
            Return _Titre
        End Get

        Set(ByVal Value As String)
            _Titre = Value
            MajControl()
        End Set

    End Property

    <Browsable(True), Category("Apparence"),
     DefaultValue(True),
     Bindable(True)>
    Public Property ShowLabel() As Boolean
        Get
            Return _ShowLabel
        End Get

        Set(ByVal Value As Boolean)
            _ShowLabel = Value
            MajControl()
        End Set

    End Property

    ''' <summary>
    ''' Proriété permettant de configurer le comportement affichage du backstyle
    ''' </summary>
    ''' 
    <Browsable(True), Category("Apparence"),
     DefaultValue(0),
     Bindable(True)>
    Public Property BackStyleType() As BackStyleType
        Get
            Return _BackStyleType
        End Get

        Set(ByVal Value As BackStyleType)
            _BackStyleType = Value
            MajControl()
        End Set

    End Property

    ''' <summary>
    ''' Proriété permettant de préciser le mode d'affichage du détenteur
    ''' </summary>
    ''' 
    <Browsable(True), Category("Apparence"),
     DefaultValue(1),
     Bindable(True)>
    Public Property DisplayMode() As CtlDetenteurDisplayMode
        Get
            Return _DisplayMode
        End Get

        Set(ByVal Value As CtlDetenteurDisplayMode)
            _DisplayMode = Value
            MajControl()
        End Set

    End Property

    ''' <summary>
    ''' Base TIERS à levier pour la recherche des détenteurs
    ''' </summary>
    <Browsable(False),
    Category("Données"),
    Bindable(True)>
    Public Property BaseTiers() As Tiers
        Get
            Return _BaseTiers
        End Get
        Set(ByVal value As Tiers)
            ' Skips reloading for an equal value, which would otherwise clear the combo and lose
            ' the current selection.
            If Not Object.Equals(_BaseTiers, value) Then
                _BaseTiers = value
                LoadDetenteurs()
            End If
        End Set
    End Property

    ''' <summary>
    ''' Tiers sélectionné
    ''' </summary>
    <Browsable(False),
    Category("Données"),
    Bindable(True)>
    Public Property SelectedTiers() As Tiers
        Get
            Return _CurrentDetenteur
        End Get
        Set(ByVal value As Tiers)
            ' Nothing is ignored, so assigning Nothing never clears the selection.
            If Not value Is Nothing Then
                ' The list is reloaded only when the global identifier changes; otherwise the
                ' existing items are reused and only the selection moves.
                If _BaseTiers Is Nothing OrElse _BaseTiers.TiersGlobalId <> value.TiersGlobalId Then
                    BaseTiers = value
                End If
                cmbDetenteur.SelectedValue = value.TiersUniqueId
                OnDetenteurChanged(EventArgs.Empty)
            End If

        End Set
    End Property

    ''' <summary>
    ''' Numéro TIERS actif
    ''' </summary>
    <Browsable(False),
    Category("Données"),
    Bindable(True)>
    Public Property SelectedNumeroTiers() As IdentifiantTiers
        Get
            ' Returns Nothing when no holder is selected.
            Return _CurrentDetenteur?.NumeroTiers()
        End Get
        Set(ByVal value As IdentifiantTiers)
            If Not value Is Nothing Then
                If _BaseTiers Is Nothing OrElse _BaseTiers.TiersGlobalId <> value.GlobalId Then
                    ' The loader is resolved only when a reload is needed; GetRequiredService
                    ' throws if no ITiersLoader is registered.
                    Dim loader As ITiersLoader = Me.Services.GetRequiredService(Of ITiersLoader)()
                    BaseTiers = loader.LoadTiers(value)
                End If
                cmbDetenteur.SelectedValue = value.UniqueId
                OnDetenteurChanged(EventArgs.Empty)
            End If

        End Set
    End Property

#End Region

#Region " PROCEDURES PUBLIQUES "

    ''' <summary>
    ''' Bindings are written and the control validated right away, so bound sources see the first
    ''' item without waiting for focus to leave.
    ''' </summary>
    Public Sub SelectFirstItem()
        cmbDetenteur.SelectFirstItem()
        For Each binding As Binding In MyBase.DataBindings
            binding.WriteValue()
        Next
        Me.Validate()
    End Sub

#End Region

#Region " PROCEDURES PRIVEES "
	
	Private Sub LoadDetenteurs()
		' In the designer the list is not touched, but MajControl still runs so appearance
		' settings show.
		If Not Me.IsDesignerHosted Then
			Dim lstItems As StringComboItemCollection
			Dim detenteurInitial As Tiers
			cmbDetenteur.Clear()

			If _BaseTiers Is Nothing Then
				_ColDetenteurs = TiersCollection.NewInstance()
			Else
				' For a holder-type base, every Tiers sharing its number is loaded, sorted by
				' activity start descending so the most recent period comes first.
				If _BaseTiers.NumeroTiers.TypeTiers = TypeTiersEnum.Detenteur Then
					Dim col As TiersCollection = TiersCollection.LoadNumTiers(_BaseTiers.NumeroTiers)
					Me._ColDetenteurs = TiersCollection.NewInstance(col.OrderByDescending(Function(ti) ti.DateDebutActivite))
				Else
					' Any other type lists only the base Tiers itself.
					Dim col As TiersCollection = TiersCollection.NewInstance()
					col.Add(_BaseTiers)
					_ColDetenteurs = col
				End If
			End If

			lstItems = New StringComboItemCollection()
			For Each t As Tiers In _ColDetenteurs
				Dim key As String = t.TiersUniqueId
				' Duplicate unique ids are skipped, keeping the first occurrence, which for
				' holders is the one with the latest start.
				If Not lstItems.ContainsKey(key) Then
					Select Case _DisplayMode
						Case CtlDetenteurDisplayMode.NonDefini, CtlDetenteurDisplayMode.Complet
							lstItems.Add(key, t.LibelleTiersComplet, t)
						Case CtlDetenteurDisplayMode.NomDate
							lstItems.Add(key, t.LibelleDenominationDate, t)
						Case CtlDetenteurDisplayMode.NomSeul
							lstItems.Add(key, t.LibelleDenominationSeul, t)
						Case CtlDetenteurDisplayMode.NumeroDate
							lstItems.Add(key, t.LibelleNumeroDetenteurDate, t)
						Case CtlDetenteurDisplayMode.NumeroNom
							lstItems.Add(key, t.LibelleNumeroDetenteurNom, t)
						Case CtlDetenteurDisplayMode.NumeroNomDate
							lstItems.Add(key, t.LibelleNumeroDetenteurNomDate, t)
						Case CtlDetenteurDisplayMode.NumeroSeul
							lstItems.Add(key, t.LibelleNumeroDetenteurSeul, t)
						' An unlisted DisplayMode value aborts loading with an exception naming
						' the value and the control.
						Case Else
							Throw New InvalidOperationException(String.Format("La valeur '{0}' n'est pas prise en charge dans le contrôle '{1}'.", _DisplayMode, Name))
					End Select
				End If
			Next

			' Only a holder-type base is preselected; otherwise the combo is initialized without
			' an explicit selected key.
			detenteurInitial = If(_BaseTiers Is Nothing OrElse _BaseTiers.NumeroTiers.TypeTiers <> TypeTiersEnum.Detenteur, Nothing, _BaseTiers)

			If detenteurInitial Is Nothing Then
				cmbDetenteur.Initialize(lstItems)
			Else
				cmbDetenteur.Initialize(lstItems, detenteurInitial.TiersUniqueId)
			End If

		End If

		MajControl()
	End Sub

	''' <summary>
	''' Applies the same BackStyleType to both the inner combo and this container so they render
	''' alike.
	''' </summary>
	Private Sub MajControl()
		cmbDetenteur.ListeEnabled = _ListeEnabled
		cmbDetenteur.Titre = _Titre
		cmbDetenteur.ShowLabel = _ShowLabel
		cmbDetenteur.BackStyleType = _BackStyleType
		MyBase.BackStyleType = _BackStyleType
    End Sub

    ''' <summary>
    ''' Selects the holder active on dt without raising DetenteurChanged directly; any notification
    ''' comes through the combo's ValueChanged.
    ''' </summary>
    Public Sub SelectDetenteurActif(ByVal dt As DateOnly)

        If Not _ColDetenteurs Is Nothing AndAlso _ColDetenteurs.Count() <> 0 Then
            ' Active means started on or before dt and either having no end (Nothing) or ending
            ' strictly after dt, so a holder whose end equals dt does not match. With the
            ' descending sort, the latest-starting match wins.
            Dim det As Tiers = _ColDetenteurs.Where(Function(d) d.DateDebutActivite <= dt And (d.DateFinActivite = Nothing Or d.DateFinActivite > dt)).FirstOrDefault()
            If det Is Nothing Then
                ' When no period covers dt, falls back to the first item, which for holders is the
                ' one with the most recent start.
                det = _ColDetenteurs.FirstOrDefault()
            End If
            If Not det Is Nothing Then
                cmbDetenteur.SelectedValue = det.TiersUniqueId
            End If
        End If

    End Sub

#End Region

    ''' <summary>
    ''' Forwards user and programmatic combo changes to the shared change logic.
    ''' </summary>
    Private Sub cmbDetenteur_ValueChanged(sender As Object, e As EventArgs) Handles cmbDetenteur.ValueChanged
        Me.OnDetenteurChanged(EventArgs.Empty)
    End Sub

End Class
End Namespace
