' Classifies the positive cells in row ix1 of a 2D integer array, scanning every column except the
' last, into up to three runs of adjacent positive columns, and returns a pattern code: 30 for
' three runs, 20 to 23 for two, 11, 12 or 100 plus the start column for one, and 0 for none.
Partial Module Module1

    Private Function issamepnt(ByVal sdat(,) As Integer, _
                               ByVal ix1 As Integer) As Object
        Dim v As Integer = 0
        Dim n As Integer = 0
        Dim ka As Integer = -1
        Dim kb As Integer = -1
        Dim kc As Integer = -1
        Dim kf As Integer = -1
        Dim pp As Integer
        pp = sdat(ix1, UBound(sdat, 2))
        ' A positive cell after a gap opens the next run, and cells of a fourth run are ignored.
        For j As Integer = 0 To UBound(sdat, 2) - 1
            If sdat(ix1, j) > 0 Then
                If ka = -1 Then
                    ka = j
                    v = v + 1
                    ' kf keeps the first run's start column.
                    kf = j
                ElseIf j = (ka + 1) Then
                    ka = j
                    v = v + 1
                ElseIf (ka >= 0 And kb = -1) Then
                    kb = j
                    v = v + 1
                ElseIf j = (kb + 1) Then
                    kb = j
                    v = v + 1
                ElseIf (kb >= 0 And kc = -1) Then
                    kc = j
                    v = v + 1
                ElseIf j = (kc + 1) Then
                    kc = j
                    v = v + 1
                End If
            End If
        Next

        If (ka >= 0 And kb >= 0 And kc >= 0) Then
            ' 000+++***
            Return 30

        ElseIf ka >= 0 And kb >= 0 Then
            If kf = 0 Then
                If kb = UBound(sdat, 2) - 1 Then
                    ' ++++
                    Return 20
                Else
                    ' ++++**
                    Return 21
                End If
            Else
                If kb = UBound(sdat, 2) - 1 Then
                    ' 000++++
                    Return 22
                Else
                    ' 000++++**
                    Return 23
                End If
            End If

        ElseIf ka >= 0 Then
            ' v equals ka + 1 only when the single run starts at column 0.
            If (v - ka - 1) = 0 Then
                ' ++
                Return 11
            ElseIf ka = UBound(sdat, 2) - 1 Then
                ' 000++
                Return 12
            Else
                ' Gives 100 plus the run's start column, e.g. positives at columns 3 and 4 give ka
                ' 4 and v 2, so 103.
                Return 100 + (ka - v) + 1
            End If
        Else
            Return n
        End If
    End Function

End Module
