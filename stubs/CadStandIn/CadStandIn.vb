' Stand-in for the CAD programs (AutoCAD, BricsCAD, ZWCAD, GstarCAD): host programs that are not rebuilt here.
' It registers under HKEY_CURRENT_USER an installation in the form that Form2.checkAngGetAllCad reads, and makes
' its folders: the install folder holding the product's exe, the user folder with SUPPORT, the plotter folder
' with "PMP Files". Unregistering takes both away again.
'   CadStandIn register|unregister AutoCAD|BricsCAD|ZWCAD|GstarCAD <version> [folder, default $HOME/cads]
' The version is the product's registry key: "2020" for AutoCAD 2020, "LT 2020" for AutoCAD LT 2020, "V20" for
' BricsCAD V20. ZWCAD from 2018 keeps its years under one ZWCAD key; ZWCAD 2017 and older have a key each.
Imports System.IO
Imports Microsoft.Win32

Module CadStandIn
    Function Main(args() As String) As Integer
        If args.Length < 3 Then
            Console.Error.WriteLine("usage: CadStandIn register|unregister AutoCAD|BricsCAD|ZWCAD|GstarCAD <version> [folder]")
            Return 2
        End If
        Dim product As String = args(1).ToLower, ver As String = args(2)
        Dim dir As String = Path.Combine(If(args.Length > 3, args(3), Path.Combine(Environment.GetEnvironmentVariable("HOME"), "cads")), args(1) & " " & ver)
        Dim inst As String = Path.Combine(dir, "Program"), user As String = Path.Combine(dir, "User"), plot As String = Path.Combine(user, "Plotters")
        Dim productKey As String, levels As String(), exe As String
        Dim values As New List(Of String())   ' {subkey below the version level, value name, value}
        Select Case product
            Case "autocad"
                productKey = "Software\Autodesk\AutoCAD\" & ver : levels = {"ACAD-1001:409"} : exe = "acad.exe"
                values.Add({"", "RoamableRootFolder", user & "\"})
                values.Add({"Profiles", "", "Default"})
                values.Add({"Profiles\Default\General", "ACADDRV", Path.Combine(inst, "Drv")})
                values.Add({"Profiles\Default\General", "PrinterConfigDir", plot})
            Case "bricscad"
                productKey = "Software\Bricsys\Bricscad\" & ver : levels = {"en_US"} : exe = "bricscad.exe"
                values.Add({"Settings", "RoamableRootFolder", user & "\"})
                values.Add({"Profiles", "CurProfile", "Default"})
                values.Add({"Profiles\Default\Config", "TextureMapPath", Path.Combine(inst, "Textures/Maps/Default")})
                values.Add({"Profiles\Default\Config", "PlotCfgPath", plot})
            Case "zwcad"
                exe = "zwcad.exe"
                If CInt(ver) < 2018 Then
                    productKey = "Software\ZWSoft\ZWCAD " & ver : levels = {"en-US"}
                    values.Add({"Profiles\Default\Config", "Help", Path.Combine(inst, "Help")})
                Else
                    productKey = "Software\ZWSoft\ZWCAD" : levels = {ver, "en-US"}
                    values.Add({"Profiles\Default\Config", "ZWCADHELPPATH", Path.Combine(inst, If(CInt(ver) < 2020, "Help/en-US/Files", "Help"))})
                End If
                values.Add({"Profiles", "", "Default"})
                values.Add({"Profiles\Default\Config", "PLOTCONFIGPATH", plot})
            Case "gstarcad"
                productKey = "Software\Gstarsoft\GstarCAD\" & ver : levels = {"en-US"} : exe = "gcad.exe"
                values.Add({"Profiles", "", "Default"})
                values.Add({"Profiles\Default\General", "ACADDRV", Path.Combine(inst, "Drv")})
                values.Add({"Profiles\Default\General", "PrinterConfigDir", plot})
                values.Add({"Profiles\Default\General", "ToolPalettePath", Path.Combine(user, "Support/Palettes")})
            Case Else
                Console.Error.WriteLine("unknown product: " & args(1))
                Return 2
        End Select
        Dim versionKey As String = productKey & If(product = "zwcad" AndAlso CInt(ver) >= 2018, "\" & ver, "")
        Dim mainKey As String = productKey & "\" & String.Join("\", levels)

        If args(0) = "unregister" Then
            Registry.CurrentUser.DeleteSubKeyTree(versionKey, False)
            If Directory.Exists(dir) Then Directory.Delete(dir, True)
            Return 0
        End If

        ' Each level names the next one in CurVer, as the CADs do.
        Dim key As String = productKey
        For Each level As String In levels
            Registry.CurrentUser.CreateSubKey(key).SetValue("CurVer", level)
            key = key & "\" & level
        Next
        values.Add({"Profiles\Default\Variables", "TRUSTEDPATHS", user & "\SUPPORT;" & Path.Combine(dir, "Lisp")})
        For Each v As String() In values
            Registry.CurrentUser.CreateSubKey(mainKey & If(v(0) = "", "", "\" & v(0))).SetValue(v(1), v(2))
        Next
        For Each folder As String In {inst, Path.Combine(user, "SUPPORT"), Path.Combine(plot, "PMP Files"), Path.Combine(dir, "Lisp")}
            Directory.CreateDirectory(folder)
        Next
        File.WriteAllText(Path.Combine(inst, exe), "stand-in for " & args(1) & " " & ver & vbLf)
        Console.WriteLine("registered " & args(1) & " " & ver & " in " & dir)
        Return 0
    End Function
End Module
