' Part of the stand-in for the Krypton.Toolkit library: the labels and check boxes clear a bound
' value when its list empties, which Mono's bindings leave on screen.

Namespace Krypton.Toolkit

    Friend Module BindingClearing

        Private ReadOnly Followed As New System.Runtime.CompilerServices.ConditionalWeakTable(Of Binding, BindingManagerBase)

        ''' <summary>Called when the control gets its binding context: follows the lists its bindings read.</summary>
        Friend Sub Follow(ctl As Control)
            For Each b As Binding In ctl.DataBindings
                Dim manager = TryCast(b.BindingManagerBase, CurrencyManager)
                Dim known As BindingManagerBase = Nothing
                If manager Is Nothing OrElse (Followed.TryGetValue(b, known) AndAlso known Is manager) Then Continue For
                Followed.Remove(b)
                Followed.Add(b, manager)
                AddHandler manager.ListChanged,
                    Sub()
                        If manager.Count = 0 AndAlso b.BindingManagerBase Is manager Then ctl.GetType().GetProperty(b.PropertyName).SetValue(ctl, Nothing)
                    End Sub
            Next
        End Sub

    End Module

End Namespace
