' Stand-in for the Krypton.Toolkit library, built on plain Windows Forms controls.
' KryptonLabel is a Label; Values.Text and Text are the same value.

Namespace Krypton.Toolkit

    Public Class KryptonLabel
        Inherits Label

        Protected Overrides Sub OnBindingContextChanged(e As EventArgs)
            MyBase.OnBindingContextChanged(e)
            BindingClearing.Follow(Me)
        End Sub

        Public Sub New()
            AutoSize = True
            Values = New LabelValues(Me)
            StateCommon = New LabelStateCommon(Me)
        End Sub

        Public ReadOnly Property Values As LabelValues

        Public ReadOnly Property StateCommon As LabelStateCommon

        ''' <summary>
        ''' LabelStyle is only stored here; Krypton restyles the label by it.
        ''' </summary>
        Public Property LabelStyle As LabelStyle

    End Class

    Public Class LabelValues

        Private ReadOnly _owner As Control

        Public Sub New(owner As Control)
            _owner = owner
        End Sub

        Public Property Text As String
            Get
                Return _owner.Text
            End Get
            Set(value As String)
                _owner.Text = value
            End Set
        End Property

    End Class

    Public Class LabelStateCommon

        Public Sub New(owner As Control)
            ShortText = New LabelShortText(owner)
        End Sub

        Public ReadOnly Property ShortText As LabelShortText

    End Class

    Public Class LabelShortText

        Private ReadOnly _owner As Control

        Public Sub New(owner As Control)
            _owner = owner
        End Sub

        Public Property Font As Font
            Get
                Return _owner.Font
            End Get
            Set(value As Font)
                _owner.Font = value
            End Set
        End Property

    End Class

End Namespace
