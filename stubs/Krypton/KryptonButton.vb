' Stand-in for the Krypton.Toolkit library, built on plain Windows Forms controls.
' KryptonButton is a Button; Values.Text and Values.Image are the button's Text and Image.

Namespace Krypton.Toolkit

    Public Class KryptonButton
        Inherits Button

        Public Sub New()
            TextImageRelation = TextImageRelation.ImageBeforeText
            Values = New ButtonValues(Me)
            StateCommon = New ButtonStateCommon()
        End Sub

        Public ReadOnly Property Values As ButtonValues

        Public ReadOnly Property StateCommon As ButtonStateCommon

    End Class

    Public Class ButtonValues
        Inherits LabelValues

        Private ReadOnly _owner As ButtonBase

        Public Sub New(owner As ButtonBase)
            MyBase.New(owner)
            _owner = owner
        End Sub

        Public Property Image As Image
            Get
                Return _owner.Image
            End Get
            Set(value As Image)
                _owner.Image = value
            End Set
        End Property

        Public Property DropDownArrowColor As Color?

    End Class

    Public Class ButtonStateCommon

        Public ReadOnly Property Content As New ButtonContent()

    End Class

    ''' <summary>
    ''' ImageH and TextH are only stored here and move nothing, unlike Krypton, which aligns the
    ''' button's image and text by them.
    ''' </summary>
    Public Class ButtonContent

        Public ReadOnly Property Image As New ContentImage()

        Public ReadOnly Property ShortText As New ContentShortText()

    End Class

    Public Class ContentImage

        Public Property ImageH As PaletteRelativeAlign

    End Class

    Public Class ContentShortText

        Public Property TextH As PaletteRelativeAlign

    End Class

End Namespace
