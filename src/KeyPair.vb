''' <summary>
''' Represents a pair of keys.
''' </summary>
''' <typeparam name="T0">Specifies the type for the first key.</typeparam>
''' <typeparam name="T1">Specifies the type for the second key.</typeparam>
Friend NotInheritable Class KeyPair(Of T0, T1)
    Implements IEquatable(Of KeyPair(Of T0, T1))

    Private ReadOnly _key0 As T0
    Private ReadOnly _key1 As T1

    Public Sub New(ByVal Key0 As T0, ByVal Key1 As T1)
        Me._key0 = Key0
        Me._key1 = Key1
    End Sub

    Public Overloads Function Equals(ByVal other As KeyPair(Of T0, T1)) As Boolean _
        Implements IEquatable(Of KeyPair(Of T0, T1)).Equals
        If (other Is Nothing) Then Return False

        ' Two null parts in the same slot count as equal; null against non-null is unequal.
        If (Me._key0 Is Nothing) Then
            If (other._key0 IsNot Nothing) Then Return False
        ElseIf (other._key0 Is Nothing) Then
            Return False
        End If


        ' Non-null parts use their own Equals, so the part types decide equality.
        If ((Me._key0 IsNot Nothing) AndAlso
                (other._key0 IsNot Nothing) AndAlso
                Not Me._key0.Equals(other._key0)) Then
            Return False
        End If


        If (Me._key1 Is Nothing) Then
            If (other._key1 IsNot Nothing) Then Return False
        ElseIf (other._key1 Is Nothing) Then
            Return False
        End If

        If ((Me._key1 IsNot Nothing) AndAlso
                (other._key1 IsNot Nothing) AndAlso
                Not Me._key1.Equals(other._key1)) Then
            Return False
        End If

        Return True
    End Function

    Public Overrides Function Equals(ByVal obj As Object) As Boolean
        ' Anything not a KeyPair with the same type arguments becomes Nothing and compares
        ' unequal.
        Return Me.Equals(TryCast(obj, KeyPair(Of T0, T1)))
    End Function


    ''' <summary>
    ''' Parts fold in order, so (a, b) and (b, a) usually hash differently; a null part adds
    ''' nothing, like a hash code of zero. The fold keeps the low 32 bits of each step, so it
    ''' wraps instead of overflowing.
    ''' </summary>
    Public Overrides Function GetHashCode() As Integer
        Dim hash As Long = -1770957438
        hash = (hash * -1521134295) And &HFFFFFFFFL
        If (Me._key0 IsNot Nothing) Then
            hash = (hash + Me._key0.GetHashCode) And &HFFFFFFFFL
        End If

        hash = (hash * -1521134295) And &HFFFFFFFFL
        If (Me._key1 IsNot Nothing) Then
            hash = (hash + Me._key1.GetHashCode) And &HFFFFFFFFL
        End If

        Return hash.GetHashCode
    End Function

    Public Overrides Function ToString() As String
        Dim stringBuilder As New System.Text.StringBuilder("{")
        ' No separator: KeyPair(1, "a") gives "{_key0:1_key1:a}"; a null part prints empty.
        stringBuilder.AppendFormat("{0}:{1}",
                                   NameOf(_key0),
                                   Me._key0)
        stringBuilder.AppendFormat("{0}:{1}",
                                   NameOf(_key1),
                                   Me._key1)
        stringBuilder.Append("}"c)

        Return stringBuilder.ToString
    End Function

    Public Function First() As T0
        Return _key0
    End Function

    Public Function Second() As T1
        Return _key1
    End Function
End Class
