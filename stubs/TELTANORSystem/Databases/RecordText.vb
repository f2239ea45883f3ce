' Stand-in for the absent TELTANORSystem framework's record types: shared fixed-width field helpers.
Imports System.Globalization

Namespace Databases

    Friend Module RecordText
        ''' <summary>The zero date; written as "00000000" (as is 1/1/0001).</summary>
        Friend ReadOnly ZeroDate As Date = New Date(1899, 12, 31)
    End Module

    Friend Delegate Sub FieldMapper(Of T)(ByRef value As T)

    ''' <summary>
    ''' Reads a fixed-width record into fields (built with the record) or writes fields into one (built
    ''' with Nothing). Each record lists its fields once, in order, and the same list serves both ways.
    ''' </summary>
    Friend NotInheritable Class RecordMap
        Private ReadOnly _rec As String
        Private ReadOnly _out As System.Text.StringBuilder
        Private _pos As Integer

        Friend Sub New(record As String)
            If record Is Nothing Then _out = New System.Text.StringBuilder Else _rec = record
        End Sub

        Friend ReadOnly Property Reading As Boolean
            Get
                Return _out Is Nothing
            End Get
        End Property

        Public Overrides Function ToString() As String
            Return _out.ToString
        End Function

        Private Function Cut(n As Integer) As String
            Dim s As String = If(_pos < _rec.Length, _rec.Substring(_pos, Math.Min(n, _rec.Length - _pos)), "")
            _pos += n
            Return s.PadRight(n)
        End Function

        Private Sub Put(s As String, n As Integer, right As Boolean)
            _out.Append(If(s.Length <= n, s, If(right, s.Substring(s.Length - n), s.Substring(0, n))))
        End Sub

        ''' <summary>Text, left-justified and space-filled; read back without trailing spaces.</summary>
        Friend Sub Str(ByRef v As String, n As Integer)
            If Reading Then v = Cut(n).TrimEnd Else Put(If(v, "").PadRight(n), n, False)
        End Sub

        ''' <summary>Digits kept as text, zero-filled on the left (longer values keep their right end); blank stays blank.</summary>
        Friend Sub Digits(ByRef v As String, n As Integer)
            If Reading Then
                v = Cut(n).Trim
            Else
                Dim t As String = If(v, "").Trim
                Put(If(t = "", Space(n), t.PadLeft(n, "0"c)), n, True)
            End If
        End Sub

        Friend Sub Int(ByRef v As Integer, n As Integer)
            If Reading Then Integer.TryParse(Cut(n).Trim, v) Else Put(Math.Abs(v).ToString(CultureInfo.InvariantCulture).PadLeft(n, "0"c), n, True)
        End Sub

        ''' <summary>CCYYMMDD; "00000000" or anything unreadable is the zero date.</summary>
        Friend Sub Dat(ByRef v As Date)
            If Reading Then
                If Not Date.TryParseExact(Cut(8), "yyyyMMdd", CultureInfo.InvariantCulture, DateTimeStyles.None, v) Then v = ZeroDate
            ElseIf v = ZeroDate OrElse v = Date.MinValue Then
                _out.Append("00000000")
            Else
                _out.Append(v.ToString("yyyyMMdd", CultureInfo.InvariantCulture))
            End If
        End Sub

        ''' <summary>Signed fixed decimal: sign, zero-filled digits, point, decimals, n chars in all (e.g. "+00012.5000").</summary>
        Friend Sub Amt(ByRef v As Double, n As Integer, decimals As Integer)
            If Reading Then
                Double.TryParse(Cut(n).Trim, NumberStyles.Float, CultureInfo.InvariantCulture, v)
            Else
                Dim t As String = Math.Abs(v).ToString("F" & decimals, CultureInfo.InvariantCulture).PadLeft(n - 1, "0"c)
                _out.Append(If(v < 0, "-", "+"))
                Put(t, n - 1, True)
            End If
        End Sub

        ''' <summary>An array as count consecutive slots; a missing or short array writes blank/zero slots.</summary>
        Friend Sub Many(Of T)(ByRef a() As T, count As Integer, field As FieldMapper(Of T))
            If Reading Then ReDim a(count - 1)
            For i As Integer = 0 To count - 1
                Dim v As T = Nothing
                If a IsNot Nothing AndAlso i < a.Length Then v = a(i)
                field(v)
                If Reading Then a(i) = v
            Next
        End Sub
    End Class

End Namespace
