' Stand-in for the Krypton.Toolkit library, built on plain Windows Forms controls.
' KryptonComboBox is a ComboBox that accepts the designer's BeginInit/EndInit.

Namespace Krypton.Toolkit

    Public Class KryptonComboBox
        Inherits ComboBox
        Implements System.ComponentModel.ISupportInitialize

        Private _Gere As CurrencyManager

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub

        Protected Overrides Sub OnDataSourceChanged(e As EventArgs)
            MyBase.OnDataSourceChanged(e)
            Suivre()
        End Sub

        Protected Overrides Sub OnBindingContextChanged(e As EventArgs)
            MyBase.OnBindingContextChanged(e)
            Suivre()
        End Sub

        Private Sub Suivre()
            If _Gere Is DataManager Then Exit Sub
            If _Gere IsNot Nothing Then RemoveHandler _Gere.ListChanged, AddressOf Resynchronise
            _Gere = DataManager
            If _Gere IsNot Nothing Then AddHandler _Gere.ListChanged, AddressOf Resynchronise
        End Sub

        ''' <summary>Mono clears the shown item when a bound list is reset, though the position stays: show it again.</summary>
        Private Sub Resynchronise(sender As Object, e As System.ComponentModel.ListChangedEventArgs)
            If e.ListChangedType = System.ComponentModel.ListChangedType.Reset AndAlso _Gere.Position < Items.Count AndAlso SelectedIndex <> _Gere.Position Then SelectedIndex = _Gere.Position
        End Sub

    End Class

End Namespace
