''' <summary>
''' MD5 (RFC 1321) in the word-array form: 32-bit words held in Long (0 to &HFFFFFFFF), so the
''' arithmetic wraps at 2^32 and never overflows. The message is taken as its UTF-8 bytes, so the
''' digest is the standard MD5 of the text as this utf-8 site sends it.
''' </summary>
Public Class _Inc_MD5
    Public Sytavex_Net_Host_Class_Object
    Public Const BASE_64_CHARACTERS = _Inc_Const.BASE_64_CHARACTERS
    Public m_lOnBits, m_l2Power '低 n+1 位全为 1 的掩码 / 2 的 n 次方, n = 0 到 31
    Dim Response As System.Web.HttpResponse
    Dim Request As System.Web.HttpRequest
    ''' <summary>
    ''' The constructor runs this. LShift and RShift index these tables, so they must be filled
    ''' before any hashing; for i = 3, p is 8 and o is 15.
    ''' </summary>
    Public Sub Sytavex_Net_InitIncludeFiles()
        Dim i, p(31) As Long, o(31) As Long
        For i = 0 To 31
            p(i) = 2L ^ i
            o(i) = p(i) * 2 - 1
        Next
        m_l2Power = p
        m_lOnBits = o
    End Sub
    Public Sub Sytavex_Net_UnloadIncludeFiles()
    End Sub
    Public Sub Sytavex_Net_Page_Init()
    End Sub
    Public Sub New()
        Sytavex_Net_InitIncludeFiles()
        Response = System.Web.HttpContext.Current.Response
        Request = System.Web.HttpContext.Current.Request
    End Sub

    Public Function LShift(ByRef lValue, ByRef iShiftBits)
        ' Clears the bits that would pass bit 31 before multiplying, so the result stays below
        ' 2^32. For example, &H80000001 shifted by 1 keeps only 1 and gives 2. iShiftBits must be
        ' 0 to 31.
        LShift = (lValue And m_lOnBits(31 - iShiftBits)) * m_l2Power(iShiftBits)
    End Function
    Public Function RShift(ByRef lValue, ByRef iShiftBits)
        RShift = (lValue And &HFFFFFFFFL) \ m_l2Power(iShiftBits)
    End Function
    Public Function RotateLeft(ByRef lValue, ByRef iShiftBits)
        ' iShiftBits must be 1 to 31, because RShift indexes m_l2Power(32 - iShiftBits). The
        ' shifts used here are 4 to 23.
        RotateLeft = LShift(lValue, iShiftBits) Or RShift(lValue, 32 - iShiftBits)
    End Function
    Public Function AddUnsigned(ByRef lX, ByRef lY)
        ' Two values below 2^32 sum below 2^33, which a Long holds, and the mask then wraps the
        ' sum. For example, &HFFFFFFFF + 2 gives 1.
        AddUnsigned = (CLng(lX) + CLng(lY)) And &HFFFFFFFFL
    End Function
    Public Function md5_F(ByRef x, ByRef y, ByRef z)
        ' Not also sets the Long's high 32 bits, and the And with z clears them again.
        md5_F = (x And y) Or ((Not x) And z)
    End Function
    Public Function md5_G(ByRef x, ByRef y, ByRef z)
        md5_G = (x And z) Or (y And (Not z))
    End Function
    Public Function md5_H(ByRef x, ByRef y, ByRef z)
        md5_H = x Xor y Xor z
    End Function
    Public Function md5_I(ByRef x, ByRef y, ByRef z)
        ' The mask keeps Not z within 32 bits; otherwise Or would carry its high bits into the
        ' result.
        md5_I = y Xor (x Or ((Not z) And &HFFFFFFFFL))
    End Function
    '一步变换: a = b + ((a + f(b,c,d) + x + ac) 循环左移 s 位)
    Public Sub md5_FF(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
        ' a is ByRef and is overwritten in place, and MD5 relies on that.
        a = AddUnsigned(RotateLeft(AddUnsigned(AddUnsigned(a, md5_F(b, c, d)), AddUnsigned(x, ac)), s), b)
    End Sub
    Public Sub md5_GG(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
        a = AddUnsigned(RotateLeft(AddUnsigned(AddUnsigned(a, md5_G(b, c, d)), AddUnsigned(x, ac)), s), b)
    End Sub
    Public Sub md5_HH(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
        a = AddUnsigned(RotateLeft(AddUnsigned(AddUnsigned(a, md5_H(b, c, d)), AddUnsigned(x, ac)), s), b)
    End Sub
    Public Sub md5_II(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
        a = AddUnsigned(RotateLeft(AddUnsigned(AddUnsigned(a, md5_I(b, c, d)), AddUnsigned(x, ac)), s), b)
    End Sub

    '消息填充为 16 字的整数倍: 一字节一字符, 末尾加 &H80 和以位计的长度
    Public Function ConvertToWordArray(ByRef sMessage)
        Dim s = System.Text.Encoding.UTF8.GetBytes(sMessage & ""), n = s.Length, i
        ' Sizes the array to whole 64-byte blocks with room for the &H80 byte and the 8-byte
        ' length. n = 3 gives 16 words, but n = 56 gives 32, because 56 bytes plus &H80 leave no
        ' room for the length in one block.
        Dim w((((n + 8) \ 64) + 1) * 16 - 1) As Long
        For i = 0 To n - 1
            ' Packs little-endian: byte i lands in word i \ 4 at bit 8 × (i Mod 4). So "abc" gives
            ' word 0 = &H636261, and the &H80 marker then fills its top byte.
            w(i \ 4) = w(i \ 4) Or LShift(CLng(s(i)), (i Mod 4) * 8)
        Next
        w(n \ 4) = w(n \ 4) Or LShift(&H80, (n Mod 4) * 8)
        ' Splits the bit length n × 8 over the last two words: its low 32 bits, then the bits
        ' above them.
        w(UBound(w) - 1) = LShift(n, 3)
        w(UBound(w)) = RShift(n, 29)
        ConvertToWordArray = w
    End Function
    Public Function WordToHex(ByRef lValue)
        Dim i
        WordToHex = ""
        For i = 0 To 3
            ' Writes the low byte first, so &H67452301 prints as 01234567.
            WordToHex = WordToHex & Right("0" & LCase(Hex(RShift(lValue, i * 8) And 255)), 2)
        Next
    End Function
    ''' <summary>
    ''' Lower-case hex digest: stype 16 gives characters 9 to 24 of it, anything else all 32.
    ''' </summary>
    Public Function MD5(ByRef sMessage, ByRef stype)
        Dim x() As Long = ConvertToWordArray(sMessage), S() = {7, 12, 17, 22, 5, 9, 14, 20, 4, 11, 16, 23, 6, 10, 15, 21}
        Dim a = &H67452301L, b = &HEFCDAB89L, c = &H98BADCFEL, d = &H10325476L, aa, bb, cc, dd, ac, t
        Dim k As Integer, i As Integer
        For k = 0 To UBound(x) Step 16
            aa = a : bb = b : cc = c : dd = d
            For i = 0 To 63
                ' The step constant, floor(|sin(i + 1)| × 2^32), is computed at each step rather
                ' than read from a table.
                ac = Fix(Math.Abs(Math.Sin(i + 1)) * 4294967296.0)
                Select Case i \ 16
                    Case 0 : md5_FF(a, b, c, d, x(k + i Mod 16), S(i Mod 4), ac)
                    Case 1 : md5_GG(a, b, c, d, x(k + (5 * i + 1) Mod 16), S(4 + i Mod 4), ac)
                    Case 2 : md5_HH(a, b, c, d, x(k + (3 * i + 5) Mod 16), S(8 + i Mod 4), ac)
                    Case 3 : md5_II(a, b, c, d, x(k + (7 * i) Mod 16), S(12 + i Mod 4), ac)
                End Select
                ' Rotates the register roles, so the new a becomes b and the old d becomes a for
                ' the next step.
                t = d : d = c : c = b : b = a : a = t
            Next
            ' Each 16-word block adds its result to the values it started from.
            a = AddUnsigned(a, aa) : b = AddUnsigned(b, bb) : c = AddUnsigned(c, cc) : d = AddUnsigned(d, dd)
        Next
        MD5 = WordToHex(a) & WordToHex(b) & WordToHex(c) & WordToHex(d)
        If stype = 16 Then MD5 = Mid(MD5, 9, 16)
    End Function
End Class
