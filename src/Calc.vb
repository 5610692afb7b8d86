''' <summary>
''' Shared numeric helpers for arrays of doubles: statistics over flat and jagged arrays, a reorder
''' for integer arrays, a real-input FFT pair, and two routines built around four first-order terms
''' given by rth and tth. fft and rfft each copy their input, then permute and combine it in place,
''' with rfft running the stages in reverse order. losstotemp reads its input spectrum as pairs at
''' indices i and num-i, with bins 0 and num/2 standing alone. expdecrease applies four matching
''' exponentials directly to samples. No member keeps state between calls.
''' </summary>
Public Class Calc
    ''' <summary>
    ''' Divides the running sum by the element count; an empty array gives 0/0, which for Double is
    ''' NaN rather than an exception.
    ''' </summary>
    Public Shared Function average(ByVal aa() As Double) As Double
        average = 0
        For i = 0 To aa.Count - 1
            average += aa(i)
        Next
        average /= aa.Count
    End Function
    ''' <summary>
    ''' Pools every element of every row, so longer rows weigh more; {{1,2,3},{10}} gives 16/4 = 4,
    ''' not the mean of the row means (6).
    ''' </summary>
    Public Shared Function average(ByVal aa()() As Double) As Double
        average = 0
        Dim count As Integer
        For i = 0 To aa.Count - 1
            For j = 0 To aa(i).Count - 1
                average += aa(i)(j)
                count += 1
            Next
        Next
        average /= count
    End Function

    ''' <summary>
    ''' Seeded with aa(0), so an empty array throws.
    ''' </summary>
    Public Shared Function maximum(ByVal aa() As Double) As Double
        maximum = aa(0)
        For i = 0 To aa.Count - 1
            If maximum < aa(i) Then
                maximum = aa(i)
            End If
        Next
    End Function

    ''' <summary>
    ''' Strict &lt; keeps the first of equal maxima, so {3,5,5} gives 1; when aa(0) is largest
    ''' nothing is assigned and the default 0 is returned, as a Double.
    ''' </summary>
    Public Shared Function maxindex(ByVal aa() As Double) As Double
        Dim max = aa(0)
        For i = 0 To aa.Count - 1
            If max < aa(i) Then
                max = aa(i)
                maxindex = i
            End If
        Next
    End Function

    ''' <summary>
    ''' Seeded from aa(0)(0), so the first row must be non-empty; later rows may be empty.
    ''' </summary>
    Public Shared Function maximum(ByVal aa()() As Double) As Double
        maximum = aa(0)(0)
        For i = 0 To aa.Count - 1
            For j = 0 To aa(i).Count - 1
                If maximum < aa(i)(j) Then
                    maximum = aa(i)(j)
                End If
            Next
        Next
    End Function
    Public Shared Function minimum(ByVal aa() As Double) As Double
        minimum = aa(0)
        For i = 0 To aa.Count - 1
            If minimum > aa(i) Then
                minimum = aa(i)
            End If
        Next
    End Function
    ''' <summary>
    ''' Same rules as maxindex with &gt;: the first of equal minima wins, and 0 is returned when
    ''' aa(0) is smallest.
    ''' </summary>
    Public Shared Function minindex(ByVal aa() As Double) As Double
        Dim min = aa(0)
        For i = 0 To aa.Count - 1
            If min > aa(i) Then
                min = aa(i)
                minindex = i
            End If
        Next
    End Function
    Public Shared Function minimum(ByVal aa()() As Double) As Double
        minimum = aa(0)(0)
        For i = 0 To aa.Count - 1
            For j = 0 To aa(i).Count - 1
                If minimum > aa(i)(j) Then
                    minimum = aa(i)(j)
                End If
            Next
        Next
    End Function
    ''' <summary>
    ''' List.Remove drops only the first match before a is appended, so {1,2,3} with 2 gives
    ''' {1,3,2}; a value not present is just added, lengthening the result.
    ''' </summary>
    Public Shared Function bringtotop(ByVal aa() As Integer, ByVal a As Integer) As Integer()
        Dim ll As New List(Of Integer)
        ll.AddRange(aa)
        ll.Remove(a)
        ll.Add(a)
        bringtotop = ll.ToArray
    End Function


    Public Shared Function fft(ByVal y() As Double) As Double()
        Dim j As Integer
        Dim i As Integer
        Dim cc As Integer
        Dim n As Integer
        Dim dd As Integer
        Dim L As Integer
        Dim m As Integer
        Dim le As Integer
        Dim m1 As Integer
        Dim m2 As Integer
        Dim a2 As Double
        Dim t As Double
        Dim ArcTan As Double
        Dim c As Double
        Dim s As Double
        ' The halving and mirrored index arithmetic below assume n is a power of two.
        n = y.Count
        Dim re(n - 1) As Double
        For j = 0 To n - 1
            re(j) = y(j)
        Next j
        ' Bit-reversal permutation: j steps to the bit-reversed successor by toggling bits from
        ' the top until one turns on. For n=8, i=1,2,3 give j=4,2,6. Swapping only when i<j moves
        ' each pair once, and indices 0 and n-1 map to themselves.
        j = 0
        For i = 1 To n - 2
            m = n

            Do
                m = m >> 1
                j = j Xor m
            Loop While m > j

            If i < j Then
                t = re(i)
                re(i) = re(j)
                re(j) = t
            End If
        Next i
        ' Halved before each stage, so the stage of width L uses angle step -2π/L (L=2 gives -π).
        ArcTan = -2 * Math.PI
        L = 1
        Do
            L = L << 1
            le = L >> 1
            m1 = le >> 1
            ArcTan = ArcTan / 2
            ' Butterflies without rotation at offsets 0 and le of each block.
            For j = 0 To n - 1 Step L
                dd = j + le
                t = re(dd)
                re(dd) = re(j) - t
                re(j) = re(j) + t
            Next j
            ' The bound m1-1 is evaluated once on entry, so reusing m1 as an index inside does not
            ' change the iteration count.
            For i = 1 To m1 - 1
                c = Math.Cos(ArcTan * i)
                s = Math.Sin(ArcTan * i)
                For j = 0 To n - 1 Step L
                    dd = j + i
                    cc = j + le - i
                    m1 = j + le + i
                    m2 = j + L - i
                    ' Rotates the values at m1 and m2 by the stage angle and merges them with
                    ' those at dd and cc, all four mirrored within the block.
                    a2 = c * re(m1) + s * re(m2)
                    t = c * re(m2) - s * re(m1)
                    re(m1) = -re(cc) + t
                    re(m2) = re(cc) + t
                    re(cc) = re(dd) - a2
                    re(dd) = re(dd) + a2
                Next j
            Next
        Loop Until L >= n
        Return re
    End Function

    Public Shared Function rfft(ByVal y() As Double) As Double()
        Dim j As Integer
        Dim i As Integer
        Dim cc As Integer
        Dim n As Integer
        Dim dd As Integer
        Dim L As Integer
        Dim m As Integer
        Dim le As Integer
        Dim m1 As Integer
        Dim m2 As Integer
        Dim a2 As Double
        Dim t As Double
        Dim ArcTan As Double
        Dim c As Double
        Dim s As Double
        n = y.Count
        Dim re(n - 1) As Double
        For j = 0 To n - 1
            re(j) = y(j)
        Next
        ' Halving the two unpaired bins, combined with the final 2/n scale, weights them by 1/n
        ' while all other bins get 2/n.
        re(0) /= 2
        re(n / 2) /= 2
        ArcTan = 2 * Math.PI / n
        ' Pre-doubled so the first halving starts at L = n; the angle doubles each stage, and the
        ' last stage has L = 2.
        L = n << 1

        Do
            L = L >> 1  '2 つの組み合わせができる数が１つの場合は，計算終了
            le = L >> 1
            m1 = le >> 1

            For j = 0 To n - 1 Step L

                dd = j + le

                a2 = re(dd)
                re(dd) = re(j) - a2
                re(j) = re(j) + a2

            Next j

            For i = 1 To m1 - 1

                c = Math.Cos(ArcTan * i)
                s = Math.Sin(ArcTan * i)

                For j = 0 To n - 1 Step L

                    dd = j + i
                    cc = j + le - i
                    m1 = j + le + i
                    m2 = j + L - i

                    a2 = re(dd) - re(cc)
                    t = re(m2) + re(m1)

                    re(dd) = re(dd) + re(cc)
                    re(cc) = re(m2) - re(m1)

                    re(m1) = c * a2 + s * t
                    re(m2) = c * t - s * a2

                Next j

            Next

            ArcTan *= 2

        Loop While le > 1
        ' Same bit-reversal walk as in fft, done after the butterflies instead of before.
        m = 0
        For i = 1 To n - 2
            L = n

            Do
                L = L >> 1
                m = m Xor L
            Loop Until L <= m

            If i < m Then
                t = re(i)
                re(i) = re(m)
                re(m) = t
            End If
        Next
        For i = 0 To n - 1
            re(i) *= 2 / n
        Next
        Return re
    End Function

    ''' <summary>
    ''' rth and tth need at least four entries. cc and dd are the real and imaginary parts of rth/(1
    ''' + jω·tth) at ω = j·2π/t; above num/2 the mirrored frequency num-j is used with dd's sign
    ''' flipped.
    ''' </summary>
    Public Shared Function losstotemp(ByVal aa() As Double, ByVal t As Double, ByVal rth() As Double, ByVal tth() As Double) As Double()()
        Dim num As Integer = aa.Count
        Dim limit As Double = 2 * Math.PI / t
        Dim cc(3, num - 1) As Double
        Dim dd(3, num - 1) As Double

        For i = 0 To 3
            For j = 0 To num / 2 - 1
                cc(i, j) = rth(i) / (1 + (limit * j * tth(i)) ^ 2)
                dd(i, j) = -rth(i) * limit * j * tth(i) / (1 + (limit * j * tth(i)) ^ 2)
            Next
            cc(i, num / 2) = rth(i) / (1 + (limit * num / 2 * tth(i)) ^ 2)
            ' The num/2 bin has no partner, so its imaginary part is zero.
            dd(i, num / 2) = 0
            For j = num / 2 + 1 To num - 1
                cc(i, j) = rth(i) / (1 + (limit * (num - j) * tth(i)) ^ 2)
                dd(i, j) = rth(i) * limit * (num - j) * tth(i) / (1 + (limit * (num - j) * tth(i)) ^ 2)
            Next
        Next
        ' zz(0) receives num weighted spectrum values; zz(1) receives one value per term.
        Dim zz(1)() As Double
        ReDim zz(0)(num - 1)
        ReDim zz(1)(3)
        For j = 0 To 3
            ' Bins 0 and num/2 count once and each pair i, num-i twice, then the total is divided
            ' by num.
            zz(1)(j) = cc(j, 0) * aa(0) + (cc(j, num / 2) * aa(num / 2))
            For i = 1 To (num / 2 - 1)
                zz(1)(j) += 2 * (cc(j, i) * aa(i) + dd(j, i) * aa(num - i))
            Next
            zz(1)(j) /= num
        Next

        For i = 0 To num / 2

            zz(0)(i) = 0

            For j = 0 To 3
                zz(0)(i) += aa(i) * cc(j, i)
                ' Bins 0 and num/2 have no partner to add.
                If i <> 0 And i <> num / 2 Then
                    zz(0)(i) += aa(num - i) * dd(j, i)
                End If
            Next
        Next

        For i = num / 2 + 1 To num - 1

            zz(0)(i) = 0

            For j = 0 To 3
                zz(0)(i) += aa(i) * cc(j, i)
                zz(0)(i) += aa(num - i) * dd(j, i)
            Next
        Next

        Return zz
    End Function

    ''' <summary>
    ''' co holds each rth as a fraction of their sum, so the four weights add to 1. Sample i sits at
    ''' time i·t/num; / is floating division, so -i/num is not truncated.
    ''' </summary>
    Public Shared Function expdecrease(ByVal aa() As Double, ByVal dec() As Double, ByVal dt0 As Double, ByVal t As Double, ByVal rth() As Double, ByVal tth() As Double, ByVal mag As Integer) As Double()
        Dim num As Integer = aa.Count
        Dim res(num - 1) As Double
        Dim co(3) As Double
        Dim dect As Double = 0
        For i = 0 To 3
            dect += rth(i)
        Next
        For i = 0 To 3
            co(i) = rth(i) / dect
        Next
        ' This loop fills 0..num-mag and the next fills num-mag+1..num-1, so each index is set
        ' once; mag = 1 leaves the second loop empty.
        For i = 0 To num - mag

            res(i) = aa(i)
            For j = 0 To 3
                res(i) -= dec(j) * Math.Exp(-i / num * t / tth(j))
                res(i) += dt0 * co(j) * Math.Exp(-i / num * t / tth(j))
            Next
        Next
        For i = 1 To mag - 1

            Dim bb As Integer = num - mag
            res(bb + i) = aa(bb + i)

            For j = 0 To 3
                ' The exponential is held at its value at bb and blended linearly toward 1; with
                ' mag = 4, i = 1 gives 3/4 of it plus 1/4.
                res(bb + i) -= dec(j) * (Math.Exp(-bb / num * t / tth(j)) * (mag - i) / mag + i / mag)
                res(bb + i) += dt0 * co(j) * (Math.Exp(-bb / num * t / tth(j)) * (mag - i) / mag + i / mag)
            Next
        Next
        expdecrease = res
    End Function
End Class
