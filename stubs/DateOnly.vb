' Stand-in for System.DateOnly, which .NET 6 brings and .NET Framework 4.8 lacks: a date without
' a time of day, compared and ordered like a date. Its default value (Nothing) is 01/01/0001.
Namespace System

    Public Structure DateOnly
        Implements IComparable(Of DateOnly), IComparable

        Private ReadOnly _Date As Date

        Public Sub New(year As Integer, month As Integer, day As Integer)
            _Date = New Date(year, month, day)
        End Sub

        Public Shared Function FromDateTime(value As Date) As DateOnly
            Return New DateOnly(value.Year, value.Month, value.Day)
        End Function

        Public Function ToDateTime() As Date
            Return _Date
        End Function

        Public Function CompareTo(other As DateOnly) As Integer Implements IComparable(Of DateOnly).CompareTo
            Return _Date.CompareTo(other._Date)
        End Function

        Public Function CompareTo(obj As Object) As Integer Implements IComparable.CompareTo
            Return CompareTo(DirectCast(obj, DateOnly))
        End Function

        ''' <summary>
        ''' Always dd/MM/yyyy in this stub, whatever the culture; System.DateOnly.ToString() uses
        ''' the current culture's short date pattern.
        ''' </summary>
        Public Overrides Function ToString() As String
            Return _Date.ToString("dd/MM/yyyy")
        End Function

        Public Shared Operator =(a As DateOnly, b As DateOnly) As Boolean
            Return a._Date = b._Date
        End Operator

        Public Shared Operator <>(a As DateOnly, b As DateOnly) As Boolean
            Return a._Date <> b._Date
        End Operator

        Public Shared Operator <(a As DateOnly, b As DateOnly) As Boolean
            Return a._Date < b._Date
        End Operator

        Public Shared Operator >(a As DateOnly, b As DateOnly) As Boolean
            Return a._Date > b._Date
        End Operator

        Public Shared Operator <=(a As DateOnly, b As DateOnly) As Boolean
            Return a._Date <= b._Date
        End Operator

        Public Shared Operator >=(a As DateOnly, b As DateOnly) As Boolean
            Return a._Date >= b._Date
        End Operator

    End Structure

End Namespace
