''' <summary>
''' Joins NamAmLich_Can at index Nam_Num Mod 10 with NamAmLich_Chi at Nam_Num Mod 12; for example,
''' 2024 uses indices 4 and 8.
''' </summary>
Module Nam_Hannom
    Public Nien As String
    Public Tue As String
    Public Nhat As String
    Public Nguyet As String
    Public De As String
    Public Tuan As String
    Function NamAmLich(ByVal Nam_Num As Integer) As String
        Dim Can_Num As Integer
        Dim Chi_Num As Integer
        Can_Num = Nam_Num Mod 10
        Chi_Num = Nam_Num Mod 12
        NamAmLich = NamAmLich_Can(Can_Num) & "" & NamAmLich_Chi(Chi_Num)
    End Function

End Module
