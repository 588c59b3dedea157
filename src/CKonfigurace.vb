Imports Microsoft.Win32

''' <summary>
''' Settings live under HKEY_CURRENT_USER at fc_Cesta. NactiUdaj_Int and UlozUdaj use a value named
''' group + "." + item, e.g. "ChybaNacteniImageListu.Pocet".
''' </summary>
Class CKonfigurace
    '====================================================
    ' Function:  NactiUdaj_Int
    ' Purpose:   nacte udaj z registru k zadanym klicum
    ' Inputs:    databaze, nazev skupiny, nazev udaje, vychozi hodnota, cesta v registru
    ' Returns:   hodnota z registru
    '====================================================
    Public Shared Function NactiUdaj_Int(ByVal fo_DB As Object, ByVal fc_Skupina As String, ByVal fc_Udaj As String, ByVal fn_VychoziHodnota As Integer, ByVal fc_Cesta As String) As Integer
        Dim loReg As RegistryKey = Nothing
        Dim lnVysl As Integer = fn_VychoziHodnota
        Try ' aby aplikace nepadla, kdyz je registr poskozen
            ' A missing key gives Nothing and the next line fails; that and any non-numeric value
            ' end in the Catch, returning the default. An opened key is closed either way.
            loReg = Registry.CurrentUser.OpenSubKey(fc_Cesta)
            lnVysl = Convert.ToInt32(loReg.GetValue(fc_Skupina + "." + fc_Udaj, fn_VychoziHodnota))
        Catch
        Finally
            If loReg IsNot Nothing Then loReg.Close()
        End Try
        Return lnVysl
    End Function
    Public Shared Function NactiUdaj_Bool(ByVal fc_Klic As String, ByVal fl_VychoziHodnota As Boolean, ByVal fc_Cesta As String) As Boolean
        Dim loReg As RegistryKey = Nothing
        Dim ll_Vysl As Boolean = fl_VychoziHodnota
        Try ' aby aplikace nepadla, kdyz je registr poskozen
            loReg = Registry.CurrentUser.OpenSubKey(fc_Cesta)
            ' The name is used as given, without a group prefix.
            ll_Vysl = Convert.ToBoolean(loReg.GetValue(fc_Klic, fl_VychoziHodnota))
        Catch
        Finally
            If loReg IsNot Nothing Then loReg.Close()
        End Try
        Return ll_Vysl
    End Function
    Public Shared Sub UlozUdaj(ByVal fo_DB As Object, ByVal fc_Skupina As String, ByVal fc_Udaj As String, ByVal fo_Hodnota As Object, ByVal fc_Cesta As String)
        Dim loReg As RegistryKey
        Try
            ' Creates the key if missing, and any failure is silently ignored. An Integer value is
            ' stored as a DWORD.
            loReg = Registry.CurrentUser.CreateSubKey(fc_Cesta)
            loReg.SetValue(fc_Skupina + "." + fc_Udaj, fo_Hodnota)
            loReg.Close()
        Catch
        End Try
    End Sub
End Class
