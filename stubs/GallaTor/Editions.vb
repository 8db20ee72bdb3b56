' Stand-in for the parts of the GallaTor framework (not to be had here) that the mailing screens
' use: the two year types and the year selector, the select-all/none control, the decimal box,
' the row and template base types of the mailings.
Imports System.ComponentModel
Imports System.Runtime.CompilerServices

Namespace GallaTor.TimeDateHelpers

    ''' <summary>A year, as the year selector gives it.</summary>
    Public Class Annee

        Public Sub New(valeur As Integer)
            Me.Valeur = valeur
        End Sub

        Public ReadOnly Property Valeur As Integer

        Public Overrides Function ToString() As String
            Return Valeur.ToString("0000")
        End Function

        Public Overrides Function Equals(obj As Object) As Boolean
            Dim other = TryCast(obj, Annee)
            Return other IsNot Nothing AndAlso other.Valeur = Valeur
        End Function

        Public Overrides Function GetHashCode() As Integer
            Return Valeur
        End Function

    End Class

End Namespace

Namespace GallaTor.Objets.References

    ''' <summary>A year, as the older libraries take it.</summary>
    Public Class Annee

        Public Sub New(valeur As Integer)
            Me.Valeur = valeur
        End Sub

        Public ReadOnly Property Valeur As Integer

        ''' <summary>The years from debut to fin, both included.</summary>
        Public Shared Function GetAnnees(debut As Integer, fin As Integer) As List(Of Annee)
            Return Enumerable.Range(debut, Math.Max(0, fin - debut + 1)).Select(Function(a) New Annee(a)).ToList()
        End Function

        Public Overrides Function ToString() As String
            Return Valeur.ToString("0000")
        End Function

    End Class

    Public Module AnneeExtensions

        <Extension>
        Public Function ToOldAnnee(annee As GallaTor.TimeDateHelpers.Annee) As Annee
            If annee Is Nothing Then Return Nothing
            Return New Annee(annee.Valeur)
        End Function

        <Extension>
        Public Function ToRenewedAnneeCollection(annees As IEnumerable(Of Annee)) As List(Of GallaTor.TimeDateHelpers.Annee)
            Return annees.Select(Function(a) New GallaTor.TimeDateHelpers.Annee(a.Valeur)).ToList()
        End Function

    End Module

End Namespace

Namespace GallaTor.UI.Core

    ''' <summary>A row of a mailing: a recipient that can be ticked.</summary>
    Public Interface ITiersInformation
        Property Selected As Boolean
        ReadOnly Property IdentifiantTiers As String
        ReadOnly Property DenominationTiers As String
        ReadOnly Property CommuneTiers As String
    End Interface

    Public Enum MessageQuestionType
        Yes_No
    End Enum

    Public Enum UserMessageResponse
        Yes
        No
    End Enum

End Namespace

Namespace GallaTor.Objets.Editions

    ''' <summary>A letter template; the applications derive their own.</summary>
    Public MustInherit Class BaseModeleEdition
        Public Property IdEdition As Integer
        Public Property CodeModele As Integer
        Public Property Titre As String
        Public Property HasReedition As Boolean
    End Class

    ''' <summary>A letter of the mailing history, as the screens list it; the applications fill it from their data.</summary>
    Public MustInherit Class BaseEditHistoView
        Implements GallaTor.UI.Core.ITiersInformation

        Public Property Selected As Boolean Implements GallaTor.UI.Core.ITiersInformation.Selected
        Public Property IdentifiantTiers As String Implements GallaTor.UI.Core.ITiersInformation.IdentifiantTiers
        Public Property DenominationTiers As String Implements GallaTor.UI.Core.ITiersInformation.DenominationTiers
        Public Property CommuneTiers As String Implements GallaTor.UI.Core.ITiersInformation.CommuneTiers
        Public Property Modele As BaseModeleEdition
        Public Property DateHeureEdition As Date
        Public Property CodeOrganisme As String
        Public Property AnneeNotation4Chiffes As String
        Public Property LibelleTypeEdition As String
        Public Property LibelleRelance As String
        Public Property LibelleSuivi As String
        Public Property CodeReponse As String
        ''' <summary>Whether the letter's template is known.</summary>
        Public Property IsDefinedEdit As Boolean
        ''' <summary>Whether the letter's template follows replies.</summary>
        Public Property IsDefinedSuivi As Boolean
        ''' <summary>Whether replies to this letter are followed.</summary>
        Public Property SuiviReponse As Boolean
        Public Property EstDernierRang As Boolean
        Public Property IsAllowedSuppression As Boolean
        Public Property IsAllowedModification As Boolean

        Public ReadOnly Property ModeleTitre As String
            Get
                Return Modele?.Titre
            End Get
        End Property

        ''' <summary>Marked for removal; the application removes it from its history when it saves the view.</summary>
        Public ReadOnly Property IsDeleted As Boolean

        Public Sub Delete()
            _IsDeleted = True
        End Sub

    End Class

End Namespace

Namespace GallaTor.Winforms.KryptonToolkit.Controls

    ''' <summary>A title label beside a list of years; the selected year is Annee.</summary>
    Public Class AnneeSelector
        Inherits KryptonUserControl

        Private ReadOnly _Label As New Label With {.Text = "Année", .Dock = DockStyle.Left, .AutoSize = True, .TextAlign = ContentAlignment.MiddleLeft}
        Private ReadOnly _Combo As New ComboBox With {.Dock = DockStyle.Fill, .DropDownStyle = ComboBoxStyle.DropDownList}
        Private _Annee As GallaTor.TimeDateHelpers.Annee

        Public Event AnneeChanged As EventHandler

        Public Sub New()
            Controls.Add(_Combo)
            Controls.Add(_Label)
            Height = _Combo.Height
            AddHandler _Combo.SelectedIndexChanged, AddressOf OnSelection
        End Sub

        Public ReadOnly Property Annee As GallaTor.TimeDateHelpers.Annee
            Get
                Return _Annee
            End Get
        End Property

        Public Sub FillAnnees(debut As Integer)
            FillAnnees(debut, Date.Now.Year)
        End Sub

        Public Sub FillAnnees(debut As Integer, fin As Integer)
            FillAnnees(GallaTor.Objets.References.AnneeExtensions.ToRenewedAnneeCollection(GallaTor.Objets.References.Annee.GetAnnees(debut, fin)))
        End Sub

        ''' <summary>Lists the years and selects the current one, or the last when it is not listed.</summary>
        Public Sub FillAnnees(annees As IEnumerable(Of GallaTor.TimeDateHelpers.Annee))
            RemoveHandler _Combo.SelectedIndexChanged, AddressOf OnSelection
            _Combo.Items.Clear()
            _Combo.Items.AddRange(annees.Cast(Of Object)().ToArray())
            Dim courante = _Combo.Items.IndexOf(New GallaTor.TimeDateHelpers.Annee(Date.Now.Year))
            _Combo.SelectedIndex = If(courante >= 0, courante, _Combo.Items.Count - 1)
            AddHandler _Combo.SelectedIndexChanged, AddressOf OnSelection
            OnSelection(_Combo, EventArgs.Empty)
        End Sub

        Private Sub OnSelection(sender As Object, e As EventArgs)
            Dim choisie = CType(_Combo.SelectedItem, GallaTor.TimeDateHelpers.Annee)
            If Object.Equals(choisie, _Annee) Then Exit Sub
            _Annee = choisie
            RaiseEvent AnneeChanged(Me, EventArgs.Empty)
        End Sub

    End Class

    ''' <summary>Two buttons that ask to tick every row of a linked list, or none.</summary>
    Public Class MultiSelect
        Inherits KryptonUserControl

        Private ReadOnly _Tout As New Button With {.Name = "btnSelectAll", .Text = "+", .Dock = DockStyle.Left, .Width = 25}
        Private ReadOnly _Aucun As New Button With {.Name = "btnSelectNone", .Text = "-", .Dock = DockStyle.Fill}
        Private ReadOnly _Aide As New ToolTip()

        Public Event SelectAll As EventHandler
        Public Event SelectNone As EventHandler

        Public Sub New()
            Controls.Add(_Aucun)
            Controls.Add(_Tout)
            _Aide.SetToolTip(_Tout, "Tout sélectionner")
            _Aide.SetToolTip(_Aucun, "Ne rien sélectionner")
            AddHandler _Tout.Click, Sub() RaiseEvent SelectAll(Me, EventArgs.Empty)
            AddHandler _Aucun.Click, Sub() RaiseEvent SelectNone(Me, EventArgs.Empty)
        End Sub

        ''' <summary>The rows of the linked list, once a screen sets it; with none, both buttons are off.</summary>
        Public Property LinkedElementsCount As Integer
            Get
                Return CInt(_Tout.Tag)
            End Get
            Set(value As Integer)
                _Tout.Tag = value
                _Tout.Enabled = value > 0
                _Aucun.Enabled = value > 0
            End Set
        End Property

    End Class

    ''' <summary>A title label beside a box for a number kept between MinimumValue and MaximumValue.</summary>
    Public Class LabeledDecimalTextBox
        Inherits LabeledTextBox

        Public Sub New()
            _Box.Name = "txtValeur"
            _Box.TextAlign = HorizontalAlignment.Right
            AddHandler _Box.KeyPress, Sub(s, e) OnKeyPress(e)
            AddHandler _Box.TextChanged, Sub() MajCouleurs()
        End Sub

        Public Property ContentBackColor As Color
        Public Property ErrorContentBackColor As Color
        Public Property ErrorTextColor As Color
        Public Property TextColor As Color
        Public Property MinimumValue As Decimal
        Public Property MaximumValue As Decimal = Decimal.MaxValue

        Public Property TextEnabled As Boolean
            Get
                Return _Box.Enabled
            End Get
            Set(value As Boolean)
                _Box.Enabled = value
            End Set
        End Property

        ''' <summary>The number typed, brought within the bounds; MinimumValue when none is typed.</summary>
        Public Property Value As Decimal
            Get
                Dim saisie As Decimal
                If Not Decimal.TryParse(_Box.Text, saisie) Then Return MinimumValue
                Return Math.Min(MaximumValue, Math.Max(MinimumValue, saisie))
            End Get
            Set(value As Decimal)
                _Box.Text = Math.Min(MaximumValue, Math.Max(MinimumValue, value)).ToString()
            End Set
        End Property

        ''' <summary>The error colours show while the text is not a number within the bounds.</summary>
        Private Sub MajCouleurs()
            Dim saisie As Decimal
            Dim valide = _Box.Text.Length = 0 OrElse (Decimal.TryParse(_Box.Text, saisie) AndAlso saisie >= MinimumValue AndAlso saisie <= MaximumValue)
            _Box.BackColor = If(valide, If(ContentBackColor.IsEmpty, SystemColors.Window, ContentBackColor), ErrorContentBackColor)
            _Box.ForeColor = If(valide, If(TextColor.IsEmpty, SystemColors.WindowText, TextColor), ErrorTextColor)
        End Sub

    End Class

End Namespace

Namespace GallaTor.Winforms.KryptonToolkit.Controls

    Partial Public Class DataGridView

        ''' <summary>
        ''' A click on a check box cell changes the value being edited. Mono's cells do not tell the
        ''' grid, so it is told here, as .NET does: CurrentCellDirtyStateChanged follows each tick.
        ''' </summary>
        Protected Overrides Sub OnCellContentClick(e As DataGridViewCellEventArgs)
            MyBase.OnCellContentClick(e)
            If TypeOf CurrentCell Is DataGridViewCheckBoxCell AndAlso IsCurrentCellInEditMode Then OnCurrentCellDirtyStateChanged(EventArgs.Empty)
        End Sub

    End Class

End Namespace

Namespace GallaTor.Winforms.UI
    Public Module WinformsUIPlaceholder
    End Module
End Namespace
