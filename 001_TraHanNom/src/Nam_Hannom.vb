Module Nam_Hannom
    ' ============================================================= NamAmLich ============================================================
    Public Nien, Tue, Nhat, Nguyet, De, Tuan As String

    Public Function NamAmLich(ByVal Nam_Num As Integer) As String
        ' Stems repeat every 10 years and branches every 12, so 2024 gives indexes 4 and 8.
        Dim x = Nam_Num Mod 10 ' Tìm num của Can 
        Dim y = Nam_Num Mod 12 ' Tìm num của Chi 
        Return Main_s.NamAmLich_Can(x) + "" + Main_s.NamAmLich_Chi(y)
    End Function
End Module
