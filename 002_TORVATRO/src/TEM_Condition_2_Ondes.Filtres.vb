Partial Public Class TEM_Condition_2_Ondes
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Filter used when removing repeated directions: abh is the candidate; abi tells whether a
    ''' kept direction is the same one, abj whether it is its opposite. Each filter starts from
    ''' the previous one (its candidate is then replaced).
    ''' </summary>
    Private Class cz
        Public abh As Single()

        Public Sub New(ByVal precedent As cz)
            If precedent IsNot Nothing Then abh = precedent.abh
        End Sub

        Public Function abi(ByVal garde As Single()) As Boolean
            Return garde.SequenceEqual(abh)
        End Function

        Public Function abj(ByVal garde As Single()) As Boolean
            Return garde.SequenceEqual(abh.Select(Function(v) -v))
        End Function
    End Class

    ''' <summary>
    ''' Same filter for one direction abk: abl tells whether a kept direction is the same one.
    ''' </summary>
    Private Class dc
        Public abk As Single()

        Public Sub New(ByVal precedent As dc)
            If precedent IsNot Nothing Then abk = precedent.abk
        End Sub

        Public Function abl(ByVal garde As Single()) As Boolean
            Return garde.SequenceEqual(abk)
        End Function
    End Class

End Class
