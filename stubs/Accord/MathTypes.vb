' Stand-in for Accord.NET math (Accord.Math, Accord.Math.Wavelets): array
' helpers, 3-D vector, random seed and the Haar wavelet.
Namespace Accord.Math

    Public NotInheritable Class Matrix
        Private Sub New()
        End Sub

        Public Shared Function Max(Of T As IComparable(Of T))(values As T()) As T
            Return values.Max()
        End Function

        Public Shared Function Max(Of T As IComparable(Of T))(values As T(,)) As T
            Return values.Cast(Of T)().Max()
        End Function

        Public Shared Function Min(Of T As IComparable(Of T))(values As T()) As T
            Return values.Min()
        End Function

        Public Shared Function Min(Of T As IComparable(Of T))(values As T(,)) As T
            Return values.Cast(Of T)().Min()
        End Function

        Public Shared Function Sum(values As Single()) As Single
            Dim s As Single = 0
            For Each v In values
                s += v
            Next
            Return s
        End Function

        Public Shared Function Sum(values As Double()) As Double
            Return values.Sum()
        End Function

        Public Shared Function Sum(values As Integer()) As Integer
            Return values.Sum()
        End Function

        ''' <summary>The values once each, in order of first appearance.</summary>
        Public Shared Function Distinct(Of T)(values As T()) As T()
            Return Enumerable.Distinct(values).ToArray()
        End Function
    End Class

    Public NotInheritable Class Vector
        Private Sub New()
        End Sub

        ''' <summary>Sorts the values in place, in ascending order, from startIndex on.</summary>
        Public Shared Sub Sort(Of T)(values As T(), Optional startIndex As Integer = 0)
            Array.Sort(values, startIndex, values.Length - startIndex)
        End Sub
    End Class

    Public Structure Vector3
        Public X As Single
        Public Y As Single
        Public Z As Single

        Public Sub New(x As Single, y As Single, z As Single)
            Me.X = x
            Me.Y = y
            Me.Z = z
        End Sub

        Private ReadOnly Property Norm As Single
            Get
                Return CSng(System.Math.Sqrt(X * X + Y * Y + Z * Z))
            End Get
        End Property

        ''' <summary>Scales the vector to unit length (a zero vector stays zero) and returns the former length.</summary>
        Public Function Normalize() As Single
            Dim n = Norm
            If n > 0 Then
                X /= n : Y /= n : Z /= n
            End If
            Return n
        End Function

        Public Shared Function Cross(a As Vector3, b As Vector3) As Vector3
            Return New Vector3(a.Y * b.Z - a.Z * b.Y, a.Z * b.X - a.X * b.Z, a.X * b.Y - a.Y * b.X)
        End Function

        Public Shared Operator +(a As Vector3, b As Vector3) As Vector3
            Return New Vector3(a.X + b.X, a.Y + b.Y, a.Z + b.Z)
        End Operator

        Public Shared Operator *(a As Vector3, f As Single) As Vector3
            Return New Vector3(a.X * f, a.Y * f, a.Z * f)
        End Operator
    End Structure

End Namespace

Namespace Accord.Math

    ''' <summary>Random numbers (System.Random). A class rather than a namespace, so that "New Random"
    ''' in a file importing Accord.Math still makes a random number generator.</summary>
    Public Class Random
        Inherits System.Random

        Public Sub New()
        End Sub

        Public Sub New(seed As Integer)
            MyBase.New(seed)
        End Sub

        ''' <summary>Source of random numbers for the library; setting Seed makes runs repeatable.</summary>
        Public NotInheritable Class Generator
            Private Shared _seed As Integer?
            Private Shared _random As New System.Random()

            Private Sub New()
            End Sub

            Public Shared Property Seed As Integer?
                Get
                    Return _seed
                End Get
                Set(value As Integer?)
                    _seed = value
                    _random = If(value.HasValue, New System.Random(value.Value), New System.Random())
                End Set
            End Property

            Friend Shared ReadOnly Property Random As System.Random
                Get
                    Return _random
                End Get
            End Property
        End Class
    End Class

End Namespace

Namespace Accord.Math.Wavelets

    ''' <summary>Orthonormal Haar wavelet. One level stores the pair averages (a + b) / sqrt 2 in
    ''' the first half and the differences (a - b) / sqrt 2 in the second half.</summary>
    Public Class Haar
        Private Shared ReadOnly Sqrt2 As Double = System.Math.Sqrt(2)
        Private ReadOnly Levels As Integer

        Public Sub New(levels As Integer)
            Me.Levels = levels
        End Sub

        ''' <summary>Transforms the data in place over Levels levels, each on the averages of the last.</summary>
        Public Sub Forward(data As Double())
            Dim n = data.Length
            For level = 1 To Levels
                If n < 2 Then Exit For
                OneLevel(data, n, True)
                n \= 2
            Next
        End Sub

        ''' <summary>Inverse of one level (FWT) over the whole array.</summary>
        Public Shared Sub IWT(data As Double())
            OneLevel(data, data.Length, False)
        End Sub

        Private Shared Sub OneLevel(data As Double(), n As Integer, forward As Boolean)
            Dim half = n \ 2
            Dim temp(2 * half - 1) As Double
            For i = 0 To half - 1
                If forward Then
                    temp(i) = (data(2 * i) + data(2 * i + 1)) / Sqrt2
                    temp(half + i) = (data(2 * i) - data(2 * i + 1)) / Sqrt2
                Else
                    temp(2 * i) = (data(i) + data(half + i)) / Sqrt2
                    temp(2 * i + 1) = (data(i) - data(half + i)) / Sqrt2
                End If
            Next
            Array.Copy(temp, data, 2 * half)
        End Sub
    End Class

End Namespace
