''' <summary> Descriptive statistics and the pairwise result table. </summary>
Module modMath
    Public Function Mean(ByVal Values() As Double) As Double
        Return Values.Average
    End Function

    Public Function Median(ByVal Values() As Double) As Double
        Dim Sorted() As Double = Values.OrderBy(Function(v) v).ToArray
        Dim m As Integer = Sorted.Length \ 2
        If Sorted.Length Mod 2 = 1 Then Return Sorted(m)
        Return (Sorted(m - 1) + Sorted(m)) / 2
    End Function

    ''' <summary> The number of ways to choose k items out of n. </summary>
    Public Function NChooseK(ByVal n As Integer, ByVal k As Integer) As Decimal
        Dim Result As Decimal = 1
        For i As Integer = 1 To k
            Result = Result * (n - k + i) / i
        Next
        Return Result
    End Function

    ''' <summary>
    ''' The upper triangle of pairwise values, row r and column c holding the value of the pair
    ''' (r, c) for r &lt; c, in the order (1,2), (1,3), ..., (2,3), ... A value at or below
    ''' Threshold is written as its full text followed by "*"; the others are rounded to Digits.
    ''' The first row and column hold the names.
    ''' </summary>
    Public Function TriangleMatrix(ByVal Names() As String, ByVal Values() As Double, ByVal Width As Integer, ByVal Digits As Integer,
                                   ByVal Threshold As Double, Optional ByRef CopyData As List(Of String) = Nothing) As String(,)
        Dim n As Integer = Names.Length
        Dim Table(n - 1, n - 1) As String
        Dim k As Integer = 0
        Table(0, 0) = SpaceAString("", Width, "None")
        For c As Integer = 1 To n - 1
            Table(0, c) = SpaceAString(Names(c), Width, "Right")
        Next
        For r As Integer = 0 To n - 2
            Table(r + 1, 0) = SpaceAString(Names(r), Width, "None")
            For c As Integer = 1 To n - 1
                If c > r Then
                    Table(r + 1, c) = SpaceAString(If(Values(k) <= Threshold, CStr(Values(k)) & "*", CStr(Math.Round(Values(k), Digits))), Width, "Right")
                    k += 1
                Else
                    Table(r + 1, c) = SpaceAString("", Width, "Right")
                End If
            Next
        Next
        Return Table
    End Function
End Module
