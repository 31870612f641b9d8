Namespace GPSTracker
Module mdlEncrypt
    ''' <summary>
    ''' XORs each character with the key, which repeats cyclically. When the result has an even
    ''' length, each half is then reversed in place. Odd lengths skip the reversal.
    ''' </summary>
    Public Function Encrypt(ByVal PlainStr As String, ByVal key As String) As String

        Dim PlainChr As String
        Dim KeyChr As String
        Dim i As Integer
        Dim j As Integer
        Dim ReversedLeft As String '反序左半边字符串
        Dim ReversedRight As String '反序右半边字符串

        PlainChr = "" '清空字符
        KeyChr = "" '清空字符
        Encrypt = "" '清空返回值

        '异或操作
        j = 1
        For i = 1 To Len(PlainStr) '外层循环,对字符串中每个字符循环
            PlainChr = Mid(PlainStr, i, 1) '取字符串中的一个字符
            KeyChr = Mid(key, j, 1) '取密钥向量中的一个字符
            Encrypt = Encrypt & Chr(Asc(PlainChr) Xor Asc(KeyChr)) '异或后连接到结果串中
            ' Keeps j within 1..Len(key). With a key of length 3, the sequence is 1,2,3,1,2.
            If j = Len(key) Then j = 0 '使用完密钥向量,使其回到第一个字符
            j = j + 1
        Next i

        '截断反序
        If Len(Encrypt) Mod 2 = 0 Then


            ' For example, "abcd" becomes "ba" & "dc" = "badc". Applying this step again restores
            ' the original, which Decrypt relies on.
            ReversedLeft = StrReverse(Left(Encrypt, Len(Encrypt) / 2)) '截取加密串左一半字符串,并反序
            ReversedRight = StrReverse(Right(Encrypt, Len(Encrypt) / 2)) '截取加密串右一半字符串,并反序
            Encrypt = ReversedLeft & ReversedRight '连接左右块,完成处理
        End If

    End Function

    ''' <summary>
    ''' Runs Encrypt's steps in the opposite order: it undoes the half reversal first, then XORs
    ''' with the same cycling key, which cancels the first XOR.
    ''' </summary>
    Public Function Decrypt(ByVal PlainStr As String, ByVal key As String) As String


        Dim PlainChr As String
        Dim KeyChr As String
        Dim i As Integer
        Dim j As Integer
        Dim ReversedLeft As String '反序左半边字符串
        Dim ReversedRight As String '反序右半边字符串

        PlainChr = "" '清空字符
        KeyChr = "" '清空字符
        Decrypt = "" '清空返回值

        '截断反序
        If Len(PlainStr) Mod 2 = 0 Then
            ReversedLeft = StrReverse(Left(PlainStr, Len(PlainStr) / 2)) '截取加密串左一半字符串,并反序
            ReversedRight = StrReverse(Right(PlainStr, Len(PlainStr) / 2)) '截取加密串右一半字符串,并反序
            PlainStr = ReversedLeft & ReversedRight '连接左右块,完成处理
        End If

        '异或
        j = 1
        For i = 1 To Len(PlainStr) '外层循环,对字符串中每个字符循环
            PlainChr = Mid(PlainStr, i, 1) '取字符串中的一个字符
            KeyChr = Mid(key, j, 1) '取密钥向量中的一个字符
            Decrypt = Decrypt & Chr(Asc(PlainChr) Xor Asc(KeyChr)) '异或后连接到结果串中
            If j = Len(key) Then j = 0 '使用完密钥向量,使其回到第一个字符
            j = j + 1
        Next i
    End Function
End Module
End Namespace
