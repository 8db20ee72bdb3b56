' Stand-in for the parts of the GallaTor framework (not to be had here) that the security screens
' use: the labeled text box, the data grid's generated columns and their field descriptions, the
' kinds of change made to an object, and the runtime settings that name the signed-in application.
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports GallaTor.UI.Core

Namespace GallaTor.Winforms.KryptonToolkit.Controls

    ''' <summary>A title label beside a text box; Text is the box's text.</summary>
    Public Class LabeledTextBox
        Inherits KryptonUserControl

        Private ReadOnly _Label As New Label With {.Dock = DockStyle.Left, .AutoSize = True, .TextAlign = ContentAlignment.MiddleLeft}
        Protected ReadOnly _Box As New TextBox With {.Dock = DockStyle.Fill}

        Public Sub New()
            Controls.Add(_Box)
            Controls.Add(_Label)
            Height = _Box.Height
            AddHandler _Box.TextChanged, Sub() OnTextChanged(EventArgs.Empty)
        End Sub

        <Browsable(True), DesignerSerializationVisibility(DesignerSerializationVisibility.Visible), Bindable(True)>
        Public Overrides Property Text As String
            Get
                Return _Box.Text
            End Get
            Set(value As String)
                _Box.Text = value
            End Set
        End Property

        Public Property LabelText As String
            Get
                Return _Label.Text
            End Get
            Set(value As String)
                _Label.Text = value
            End Set
        End Property

        Public Property TextBackColor As Color
            Get
                Return _Box.BackColor
            End Get
            Set(value As Color)
                _Box.BackColor = If(value.IsEmpty, SystemColors.Window, value)
            End Set
        End Property

        Public Property MaxLength As Integer
            Get
                Return _Box.MaxLength
            End Get
            Set(value As Integer)
                _Box.MaxLength = value
            End Set
        End Property

        Public Property [ReadOnly] As Boolean
            Get
                Return _Box.ReadOnly
            End Get
            Set(value As Boolean)
                _Box.ReadOnly = value
            End Set
        End Property

        Public Property TextAlign As HorizontalAlignment
            Get
                Return _Box.TextAlign
            End Get
            Set(value As HorizontalAlignment)
                _Box.TextAlign = value
            End Set
        End Property

        Public Property CharacterCasing As CharacterCasing
            Get
                Return _Box.CharacterCasing
            End Get
            Set(value As CharacterCasing)
                _Box.CharacterCasing = value
            End Set
        End Property

    End Class

    Partial Public Class DataGridView

        Private ReadOnly _Generated As New List(Of DataGridViewColumn)

        ''' <summary>Adds one column per field: a check box or a text box bound to the field's property.</summary>
        Public Sub GenerateColumns(fields As DataFieldInfoCollection)
            For Each field In fields
                Dim col As DataGridViewColumn
                If field.VisualType = FieldVisualType.CheckBox OrElse field.VisualType = FieldVisualType.CheckBoxField Then
                    col = New DataGridViewCheckBoxColumn()
                Else
                    col = New DataGridViewTextBoxColumn()
                End If
                col.Name = "gen_" & field.DataPropertyName
                col.HeaderText = field.HeaderText
                col.Width = field.Width
                col.DataPropertyName = field.DataPropertyName
                col.ReadOnly = field.ReadOnly
                col.Resizable = If(field.Resizable, DataGridViewTriState.True, DataGridViewTriState.False)
                col.SortMode = If(field.SortMode = FieldSortMode.Automatic, DataGridViewColumnSortMode.Automatic, DataGridViewColumnSortMode.NotSortable)
                Columns.Add(col)
                _Generated.Add(col)
            Next
        End Sub

        ''' <summary>Removes the columns GenerateColumns made; every column when all is True.</summary>
        Public Sub ClearGeneratedColumns(all As Boolean)
            For Each col In _Generated
                Columns.Remove(col)
            Next
            _Generated.Clear()
            If all Then Columns.Clear()
        End Sub

    End Class

End Namespace

Namespace GallaTor.UI.Core

    Public Enum FieldSortMode
        Natural
        Automatic
    End Enum

    Public Enum FieldVisualType
        Text
        CheckBox
        TextBoxField
        CheckBoxField
    End Enum

    ''' <summary>The description of one grid column: header, width, bound property and behaviour.</summary>
    Public Class DataFieldInfo
        Public Property HeaderText As String
        Public Property Width As Integer
        Public Property DataPropertyName As String
        Public Property [ReadOnly] As Boolean
        Public Property Resizable As Boolean
        Public Property SortMode As FieldSortMode
        Public Property VisualType As FieldVisualType
    End Class

    Public Class DataFieldInfoCollection
        Inherits Collection(Of DataFieldInfo)

        Public Overloads Sub Add(headerText As String, width As Integer, dataPropertyName As String, [readOnly] As Boolean, resizable As Boolean, sortMode As FieldSortMode, visualType As FieldVisualType)
            Add(New DataFieldInfo With {.HeaderText = headerText, .Width = width, .DataPropertyName = dataPropertyName,
                .ReadOnly = [readOnly], .Resizable = resizable, .SortMode = sortMode, .VisualType = visualType})
        End Sub

    End Class

End Namespace

Namespace GallaTor.Objets.Core

    ''' <summary>What was done to an object, as told to the lists that show it.</summary>
    Public Enum ActionRealiseSurObjet
        Aucune
        Add
        Update
        Delete
        Archive
        Unarchive
        Ajout
        Suppress
        Unique
    End Enum

End Namespace

Namespace GallaTor.Config

    ''' <summary>The host's runtime settings: the application signed in to.</summary>
    Public Class ApplicationRuntimeSettings

        Private ReadOnly _Application As Lordaren.Authentication.Entities.Application

        Public Sub New(application As Lordaren.Authentication.Entities.Application)
            _Application = application
        End Sub

        Public Function GetApplicationModel() As Lordaren.Authentication.Entities.Application
            Return _Application
        End Function

    End Class

End Namespace

Namespace GallaTor.UI.Winform.Core
    Public Module WinformCoreSecurityPlaceholder
    End Module
End Namespace
