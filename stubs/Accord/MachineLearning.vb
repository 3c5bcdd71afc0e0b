' Stand-in for Accord.NET k-means clustering (Accord.MachineLearning): Lloyd's algorithm with
' k-means++ or PAM BUILD seeding; squared distances and covariances from MathNet.Numerics.
Imports MathNet.Numerics

Namespace Accord.MachineLearning

    Public Enum Seeding
        Fixed
        Uniform
        KMeansPlusPlus
        PamBuild
        Parallel
    End Enum

    Public Class KMeans
        Private ReadOnly K As Integer
        ''' <summary>
        ''' MaxIterations is fixed here at 100 iterations and Tolerance at a largest squared
        ''' centroid shift of 0.00001; in Accord, MaxIterations and Tolerance are public properties
        ''' that the caller can set.
        ''' </summary>
        Private Const MaxIterations As Integer = 100
        Private Const Tolerance As Double = 0.00001
        Public Property UseSeeding As Seeding = Seeding.KMeansPlusPlus

        Public Sub New(k As Integer)
            If k < 1 Then Throw New ArgumentOutOfRangeException("k", "The number of clusters must be at least 1.")
            Me.K = k
        End Sub

        ''' <summary>Groups the rows of x into K clusters.</summary>
        Public Function Learn(x As Double()()) As KMeansClusterCollection
            If x Is Nothing OrElse x.Length = 0 Then Throw New ArgumentException("No data to cluster.", "x")
            If x.Length < K Then Throw New ArgumentException("There are fewer points than clusters.", "x")
            Dim centroids = Seed(x, Accord.Math.Random.Generator.Random)
            Dim labels(x.Length - 1) As Integer
            Dim iterations = 0
            Do
                iterations += 1
                For i = 0 To x.Length - 1
                    labels(i) = Nearest(centroids, x(i))
                Next
                Dim dims = x(0).Length
                Dim sums(K - 1)() As Double, counts(K - 1) As Integer
                For c = 0 To K - 1
                    ReDim sums(c)(dims - 1)
                Next
                For i = 0 To x.Length - 1
                    counts(labels(i)) += 1
                    For d = 0 To dims - 1
                        sums(labels(i))(d) += x(i)(d)
                    Next
                Next
                Dim moved = 0.0
                For c = 0 To K - 1
                    Dim updated(dims - 1) As Double
                    If counts(c) = 0 Then
                        ' An empty cluster restarts on the point farthest from its centroid.
                        Dim far = Enumerable.Range(0, x.Length).OrderByDescending(Function(i) Distance.SSD(x(i), centroids(labels(i)))).First()
                        updated = CType(x(far).Clone(), Double())
                    Else
                        For d = 0 To dims - 1
                            updated(d) = sums(c)(d) / counts(c)
                        Next
                    End If
                    moved = System.Math.Max(moved, Distance.SSD(updated, centroids(c)))
                    centroids(c) = updated
                Next
                If moved <= Tolerance OrElse iterations >= MaxIterations Then Exit Do
            Loop
            For i = 0 To x.Length - 1
                labels(i) = Nearest(centroids, x(i))
            Next
            Return New KMeansClusterCollection(centroids, labels, x)
        End Function

        Friend Shared Function Nearest(centroids As Double()(), point As Double()) As Integer
            Dim best = 0, bestD = Double.MaxValue
            For c = 0 To centroids.Length - 1
                Dim d = Distance.SSD(point, centroids(c))
                If d < bestD Then bestD = d : best = c
            Next
            Return best
        End Function

        Private Function Seed(x As Double()(), rnd As System.Random) As Double()()
            Dim chosen As New List(Of Integer)
            Select Case UseSeeding
                ' In this stub, Fixed takes the first K rows as centroids; Accord's Fixed skips
                ' seeding and keeps the centroids already set on the clusters.
                Case Seeding.Fixed
                    chosen.AddRange(Enumerable.Range(0, K))
                Case Seeding.Uniform
                    chosen.AddRange(Enumerable.Range(0, x.Length).OrderBy(Function(i) rnd.Next()).Take(K))
                Case Seeding.PamBuild
                    ' PAM BUILD: the most central point first, then each point that lowers the total
                    ' distance to the nearest chosen point the most (on at most 1000 sampled points).
                    Dim sample = If(x.Length <= 1000, Enumerable.Range(0, x.Length).ToList(),
                                    Enumerable.Range(0, x.Length).OrderBy(Function(i) rnd.Next()).Take(1000).ToList())
                    Dim nearestD(sample.Count - 1) As Double
                    For j = 0 To sample.Count - 1
                        nearestD(j) = Double.MaxValue
                    Next
                    For c = 0 To K - 1
                        Dim best = -1, bestCost = Double.MaxValue
                        For Each candidate In sample
                            If chosen.Contains(candidate) Then Continue For
                            Dim cost = 0.0
                            For j = 0 To sample.Count - 1
                                cost += System.Math.Min(nearestD(j), Distance.Euclidean(x(sample(j)), x(candidate)))
                            Next
                            If cost < bestCost Then bestCost = cost : best = candidate
                        Next
                        chosen.Add(best)
                        For j = 0 To sample.Count - 1
                            nearestD(j) = System.Math.Min(nearestD(j), Distance.Euclidean(x(sample(j)), x(best)))
                        Next
                    Next
                ' In this stub, Parallel also lands here and seeds like k-means++, whereas
                ' Accord's Parallel runs the k-means|| seeding.
                Case Else
                    ' k-means++: each next centre drawn with probability proportional to the squared
                    ' distance to the nearest centre already chosen.
                    chosen.Add(rnd.Next(x.Length))
                    Dim d2(x.Length - 1) As Double
                    For i = 0 To x.Length - 1
                        d2(i) = Distance.SSD(x(i), x(chosen(0)))
                    Next
                    While chosen.Count < K
                        Dim total = d2.Sum()
                        Dim pick = 0
                        If total > 0 Then
                            Dim target = rnd.NextDouble() * total, acc = 0.0
                            For i = 0 To x.Length - 1
                                acc += d2(i)
                                If acc >= target AndAlso d2(i) > 0 Then pick = i : Exit For
                            Next
                        Else
                            pick = Enumerable.Range(0, x.Length).First(Function(i) Not chosen.Contains(i))
                        End If
                        chosen.Add(pick)
                        For i = 0 To x.Length - 1
                            d2(i) = System.Math.Min(d2(i), Distance.SSD(x(i), x(pick)))
                        Next
                    End While
            End Select
            Return chosen.Select(Function(i) CType(x(i).Clone(), Double())).ToArray()
        End Function
    End Class

    Public Class KMeansCluster
        Public Property Centroid As Double()
        ''' <summary>Sample covariance matrix of the cluster's points, row by row.</summary>
        Public Property Covariance As Double()()
        ''' <summary>Fraction of the points that fall in the cluster.</summary>
        Public Property Proportion As Double
    End Class

    Public Class KMeansClusterCollection
        Private ReadOnly _clusters As New List(Of KMeansCluster)

        Friend Sub New(centroids As Double()(), labels As Integer(), x As Double()())
            Dim dims = centroids(0).Length
            For c = 0 To centroids.Length - 1
                Dim cc = c
                Dim members = Enumerable.Range(0, x.Length).Where(Function(i) labels(i) = cc).Select(Function(i) x(i)).ToList()
                Dim cov(dims - 1)() As Double
                For a = 0 To dims - 1
                    ReDim cov(a)(dims - 1)
                    For b = 0 To dims - 1
                        Dim aa = a, bb = b
                        If members.Count > 1 Then
                            cov(a)(b) = Statistics.Statistics.Covariance(members.Select(Function(m) m(aa)), members.Select(Function(m) m(bb)))
                        End If
                    Next
                Next
                _clusters.Add(New KMeansCluster With {.Centroid = centroids(c), .Covariance = cov,
                                                      .Proportion = members.Count / x.Length})
            Next
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return _clusters.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(index As Integer) As KMeansCluster
            Get
                Return _clusters(index)
            End Get
        End Property

        Public ReadOnly Property Proportions As Double()
            Get
                Return _clusters.Select(Function(c) c.Proportion).ToArray()
            End Get
        End Property

        ''' <summary>
        ''' Friend in this stub; Accord's KMeansClusterCollection exposes Centroids publicly.
        ''' </summary>
        Friend ReadOnly Property Centroids As Double()()
            Get
                Return _clusters.Select(Function(c) c.Centroid).ToArray()
            End Get
        End Property

        ''' <summary>Index of the nearest centroid.</summary>
        Public Function Decide(input As Double()) As Integer
            Return KMeans.Nearest(Centroids, input)
        End Function

        Public Function Decide(input As Double()()) As Integer()
            Dim c = Centroids
            Return input.Select(Function(p) KMeans.Nearest(c, p)).ToArray()
        End Function
    End Class

End Namespace
