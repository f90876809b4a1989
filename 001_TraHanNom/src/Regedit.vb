''' <summary>
''' Records the install path and the program's name under HKCU\QLHS_pagoda, where the QLHS
''' program finds the lookup tool. A registry failure is ignored.
''' </summary>
Module Regedit
    Public Sub WriteReg(ByVal Path_Basic As String)
        Try
            Dim RegGoHanNom As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("QLHS_pagoda")
            RegGoHanNom.SetValue("GoHanNom_Basic", Path_Basic, Microsoft.Win32.RegistryValueKind.String)
            RegGoHanNom.SetValue("GoHanNom_Name", IO.Path.GetFileName(Application.ExecutablePath), Microsoft.Win32.RegistryValueKind.String)
            RegGoHanNom.Close()
        Catch ex As Exception
        End Try
    End Sub
End Module
