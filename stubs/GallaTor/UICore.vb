' Stand-in for the GallaTor.UI.Core library (GallaTor framework, not to be had here): combo items,
' user messages and the shared UI types the library uses.
Imports System.Collections.ObjectModel

Namespace GallaTor.UI.Core

    Public Interface IComboItem
        ReadOnly Property Key As Object
        ReadOnly Property Model As Object
    End Interface

    ''' <summary>One entry of a combo: a key, the text shown and the object it stands for.</summary>
    Public Class ComboItem(Of TKey, T2)
        Implements IComboItem

        Private ReadOnly _Key As TKey
        Private ReadOnly _Text As T2
        Private ReadOnly _Model As Object

        Public Sub New(key As TKey, text As T2, model As Object)
            _Key = key
            _Text = text
            _Model = model
        End Sub

        Public ReadOnly Property Key As Object Implements IComboItem.Key
            Get
                Return _Key
            End Get
        End Property

        Public ReadOnly Property Model As Object Implements IComboItem.Model
            Get
                Return _Model
            End Get
        End Property

        Public Overrides Function ToString() As String
            Return CStr(CObj(_Text))
        End Function

    End Class

    ''' <summary>The entries of a combo, in the order they are added, or by text when sorted.</summary>
    Public Class ComboItemCollection(Of TKey, T2, TItem As ComboItem(Of TKey, T2))
        Inherits Collection(Of TItem)

        Private ReadOnly _Sorted As Boolean

        Public Sub New(sorted As Boolean)
            _Sorted = sorted
        End Sub

        Public Function ContainsKey(key As TKey) As Boolean
            Return Me.Any(Function(i) Object.Equals(i.Key, key))
        End Function

        Protected Overrides Sub InsertItem(index As Integer, item As TItem)
            If _Sorted Then
                index = 0
                While index < Count AndAlso String.Compare(Me(index).ToString(), item.ToString(), StringComparison.CurrentCulture) <= 0
                    index += 1
                End While
            End If
            MyBase.InsertItem(index, item)
        End Sub

    End Class

    Public NotInheritable Class UserMessage

        Private Sub New()
        End Sub

        Public Shared Sub MessageCritical(title As String, message As String, ParamArray args() As Object)
            MessageBox.Show(String.Format(message, args), title, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Sub

        Public Shared Function MessageQuestion(type As MessageQuestionType, title As String, message As String, ParamArray args() As Object) As UserMessageResponse
            Dim reponse = MessageBox.Show(String.Format(message, args), title, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            Return If(reponse = DialogResult.Yes, UserMessageResponse.Yes, UserMessageResponse.No)
        End Function

    End Class

End Namespace

Namespace GallaTor.UI.Specialized

    Public Class StringComboItemCollection
        Inherits GallaTor.UI.Core.ComboItemCollection(Of String, String, GallaTor.UI.Core.ComboItem(Of String, String))

        Public Sub New()
            MyBase.New(False)
        End Sub

        Public Overloads Sub Add(key As String, text As String, model As Object)
            Add(New GallaTor.UI.Core.ComboItem(Of String, String)(key, text, model))
        End Sub

    End Class

    Public Class IntegerComboItemCollection
        Inherits GallaTor.UI.Core.ComboItemCollection(Of Integer, String, GallaTor.UI.Core.ComboItem(Of Integer, String))

        Public Sub New()
            MyBase.New(False)
        End Sub

        Public Overloads Sub Add(key As Integer, text As String, model As Object)
            Add(New GallaTor.UI.Core.ComboItem(Of Integer, String)(key, text, model))
        End Sub

    End Class

End Namespace
