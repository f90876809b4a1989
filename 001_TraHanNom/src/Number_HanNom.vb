''' <summary>
''' Converts a number into a string of Han-Nom digit and place-value characters, and also copies a
''' string's character codes into a byte array. Number_Nom fills the module's public character
''' fields, then uses the private floor-division and remainder helpers to split the value into
''' digits, least significant first. It then walks the digits from the most significant down,
''' choosing for each place in a three-digit group whether to emit a digit, a hundreds mark, a tens
''' mark, a gap mark or nothing. It adds a group word at places 4, 7 and 10. Trailing zeros are
''' counted first so the walk can stop before them, and a closing step adds back the group word they
''' would have carried. The public fields are written on every call, so they hold the characters
''' only after Number_Nom has run.
''' </summary>
Module Number_HanNom
    Public Khong As String

    Public Mot As String

    Public Hai As String

    Public Ba As String

    Public Bon As String

    Public Nam As String

    Public Sau As String

    Public Bay As String

    Public Tam As String

    Public Chin As String

    Public Muoi As String

    Public Tram As String

    Public Nghin As String

    Public Trieu As String

    Public Ty As String

    Public Linh As String

    Public Const SpaceBar As String = ""

    ''' <summary>
    ''' Character i goes to index i, so index 0 stays zero. Input must be at most 100 characters,
    ''' and each character code must fit a byte, or the indexing or CByte throws.
    ''' </summary>
    Public Sub ToByte(ByVal StrIn As String, ByRef X_in As Object)
        Dim S As String, ii As Integer
        Dim X(100) As Byte
        For ii = 1 To Len(StrIn)
            S = Mid$(StrIn, ii, 1)
            X(ii) = CByte(AscW(S))
        Next ii
        X_in = X
    End Sub

    ' ================================================================ MODS ===============================================================

    Private Function RoundUp(ByVal So_Chia As Object, ByVal So_BiChia As Object)
        Dim Ket_Qua, Bien_Nho As Object
        ' Math.Round rounds to the nearest value, and halves go to the even neighbour. Stepping
        ' back by one when the product passes the dividend gives floor division for positive
        ' values: 47/10 rounds to 5, 50 > 47, so the result is 4.
        Ket_Qua = Math.Round(So_Chia / So_BiChia, 0)
        Bien_Nho = Ket_Qua * So_BiChia
        If Bien_Nho > So_Chia Then
            Return Ket_Qua - 1
        Else
            Return Ket_Qua
        End If
    End Function

    Private Function Mods(ByVal So_Chia As Object, ByVal So_BiChia As Object)
        Dim Ket_Qua, Bien_Nho As Object
        ' Gives the remainder from the rounded quotient, then adds the divisor back when the
        ' remainder is negative: 47 gives 47 - 50 = -3, then -3 + 10 = 7.
        Ket_Qua = Math.Round(So_Chia / So_BiChia, 0)
        Bien_Nho = So_Chia - (Ket_Qua * So_BiChia)
        If Bien_Nho < 0 Then
            Return So_BiChia + Bien_Nho
        Else
            Return Bien_Nho
        End If
    End Function

    ' ============================================================= NUMBER =============================================================

    Public Function Number_Nom(ByVal gia_tri_so As Object) As String
        ' Khai bao bien
        Khong = "0"
        Mot = "一"
        Hai = "二"
        Ba = "三"
        Bon = "四"
        Nam = "五"
        Sau = "六"
        Bay = "七"
        Tam = "八"
        Chin = "九"
        Muoi = "十"
        Linh = "寜"
        Tram = "百"
        Nghin = "千"
        Trieu = "兆"
        Ty = "秭"

        ' An empty value counts as zero, which returns Khong, since every loop below needs a
        ' nonzero value.
        If gia_tri_so.ToString = "" Then
            gia_tri_so = 0
        End If

        ' Array for 0 to 9
        Dim Array_0_to_9(9) As String
        Array_0_to_9(0) = Khong
        Array_0_to_9(1) = Mot
        Array_0_to_9(2) = Hai
        Array_0_to_9(3) = Ba
        Array_0_to_9(4) = Bon
        Array_0_to_9(5) = Nam
        Array_0_to_9(6) = Sau
        Array_0_to_9(7) = Bay
        Array_0_to_9(8) = Tam
        Array_0_to_9(9) = Chin

        ' Tien xu ly input
        Dim Ket_qua As Object
        Dim Dem As Object
        Dim So_Don_Vi_Le As Object

        ' ========================================================= Dem so tuong so cua gia tri so nhap =========================================================
        Ket_qua = ""
        Dim Array_Temp(50), So_mang, Du_let_phai As Object
        If gia_tri_so = 0 Then
            Ket_qua = Khong
        End If

        ' ======================= PHẦN 1 ========================
        ' Function group tim so tuong
        Dim So_Don_Vi As Double
        ' Keeps the original value so it can be restored after the trailing-zero count consumes
        ' gia_tri_so.
        So_Don_Vi = CDbl(gia_tri_so)
        Dim So_Tuong As Double = 0 ' So tuong
        Du_let_phai = Mods(gia_tri_so, 10)
        ' Counts trailing zeros, for example 3 for 12000. The digit walk stops above these places.
        While (Du_let_phai = 0) And (gia_tri_so <> 0)
            So_Tuong = So_Tuong + 1
            gia_tri_so = RoundUp(gia_tri_so, 10)
            Du_let_phai = Mods(gia_tri_so, 10)
        End While
        So_Don_Vi_Le = So_Tuong ' Luu lai so_tuong tam thoi
        gia_tri_so = So_Don_Vi

        ' ======================= PHẦN 2 ========================
        Dem = 0
        ' Array_Temp(1) receives the units digit: 305 gives Nam, Khong, Ba at indexes 1 to 3, and
        ' Dem ends at 3.
        While (gia_tri_so <> 0)
            Dem = Dem + 1
            So_mang = Mods(gia_tri_so, 10)
            Array_Temp(Dem) = Array_0_to_9(So_mang)  ' Array_Temp(Dem) .. co chua tung ky tu 
            gia_tri_so = RoundUp(gia_tri_so, 10)
        End While
        gia_tri_so = Dem ' luu so dem 
        Dim So_Chu_So As Object = Dem ' luu so dem 
        ' ============================================================= PHẦN 3 HUONG DAN CHO DOC =============================================================
        While ((Dem - So_Don_Vi_Le) > 0) And (gia_tri_so <> 0)
            ' Dem Mod 3 gives the place within a group: 0 is hundreds (3, 6, 9), 1 is units (1, 4,
            ' 7, 10) and 2 is tens (2, 5, 8, 11).
            Select Case Mods(Dem, 3) ' Kiem tra cho 3 so 0 lien tiep 
                Case 0
                    ' A group whose three digits are all zero emits nothing. A zero hundreds digit
                    ' alone is also skipped, and the tens place marks the gap.
                    If (Array_Temp(Dem) = Khong) And (Array_Temp(Dem - 1) = Khong) And (Array_Temp(Dem - 2) = Khong) Then
                        Ket_qua = Ket_qua
                    ElseIf Array_Temp(Dem) <> Khong Then '(xx0xx)
                        Ket_qua = Ket_qua + "" + Array_Temp(Dem) + SpaceBar + Tram
                    Else
                        Ket_qua = Ket_qua
                    End If

                Case 1
                    ' A zero units digit is dropped. Every other branch appends the digit itself.
                    If Array_Temp(Dem) = Khong Then
                        Ket_qua = Ket_qua
                    ElseIf (Array_Temp(Dem + 1) <> Mot) And (Array_Temp(Dem) = Bon) And (So_Chu_So <> 1) And (So_Chu_So <> Dem) Then ' Check 24
                        Ket_qua = Ket_qua + "" + Bon
                    ElseIf (Array_Temp(Dem + 1) <> Khong) And (Array_Temp(Dem) = Nam) And (So_Chu_So <> 1) And (So_Chu_So <> Dem) Then ' Check 25
                        Ket_qua = Ket_qua + "" + Nam
                    ElseIf (Array_Temp(Dem) = Mot) And (So_Chu_So <> Dem) And (Array_Temp(Dem + 1) <> Mot) And (Array_Temp(Dem + 1) <> Khong) Then
                        Ket_qua = Ket_qua + "" + Mot ' 322
                    Else
                        Ket_qua = Ket_qua + "" + Array_Temp(Dem)
                    End If

                Case 2 '(50) (20) (10) .....
                    ' A tens digit of one emits Muoi alone, so 15 becomes Muoi then Nam. A zero
                    ' tens digit with a nonzero units digit emits Linh, so 305 becomes Ba Tram
                    ' Linh Nam.
                    If ((Array_Temp(Dem) = "mét") And (So_Chu_So = Dem)) Or ((Array_Temp(Dem) = Mot) And (Array_Temp(Dem + 1) = Khong)) Then
                        Ket_qua = Ket_qua + "" + Muoi  ' 10 20 50
                    ElseIf Array_Temp(Dem) = Mot Then
                        Ket_qua = Ket_qua + "" + Muoi
                    ElseIf (Array_Temp(Dem) = Khong) And (Array_Temp(Dem - 1) <> Khong) Then
                        Ket_qua = Ket_qua + "" + Linh
                    ElseIf (Array_Temp(Dem) = Khong) And (Array_Temp(Dem - 1) = Khong) Then
                        Ket_qua = Ket_qua
                    Else
                        Ket_qua = Ket_qua + "" + Array_Temp(Dem) + "" + "十"c
                    End If
            End Select

            ' ================================================================ Phần 4 HUONG DAN cho hang nghin, , , ... ======================================================================
            Select Case Dem
                ' Adds the group word after the group's units digit, unless the group's units,
                ' tens and hundreds digits are all zero.
                Case 4
                    If (Array_Temp(Dem) = Khong) And (Array_Temp(Dem + 1) = Khong) And (Array_Temp(Dem + 2) = Khong) Then
                        Ket_qua = Ket_qua
                    Else
                        Ket_qua = Ket_qua + "" + Nghin
                    End If

                Case 7
                    If (Array_Temp(Dem) = Khong) And (Array_Temp(Dem + 1) = Khong) And (Array_Temp(Dem + 2) = Khong) Then
                        Ket_qua = Ket_qua
                    Else
                        Ket_qua = Ket_qua + "" + Trieu
                    End If
                Case 10
                    If (Array_Temp(Dem) = Khong) And (Array_Temp(Dem + 1) = Khong) And (Array_Temp(Dem + 2) = Khong) Then
                        Ket_qua = Ket_qua
                    Else
                        Ket_qua = Ket_qua + "" + Ty
                    End If
            End Select
            ' This moves to the next lower place. Array_Temp above the highest digit is Nothing,
            ' so the Dem + 1 and Dem + 2 checks compare against an empty slot there.
            Dem = Dem - 1
        End While

        ' When trailing zeros cover a group's units place, the walk stopped before it. Here the
        ' group word is added back: 50000 has 4 trailing zeros, so the walk ends after Nam and the
        ' tens mark, and Nghin is appended here.
        Select Case So_Don_Vi_Le
            Case 4, 5
                Ket_qua = Ket_qua + "" + Nghin
            Case 7, 8
                Ket_qua = Ket_qua + "" + Trieu
            Case 10, 11
                Ket_qua = Ket_qua + "" + Ty
        End Select
        ' ============================================================================================
        Number_Nom = Ket_qua
    End Function

End Module
