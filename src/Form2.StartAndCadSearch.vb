Option Compare Text
Imports System.Threading
Imports System.Globalization
Imports System.Environment

Partial Public Class Form2
    Inherits System.Windows.Forms.Form

    'Zmiena definiuje nazwę wersji instalatora !
    Dim instVer = "v7.1.11"

    '_____________________________________________INFO: Z myślą o ZWÓJMY VALUE ROBIĆ ADD DO nastepujących tablic:
    '_____________________________WAŻNE__________________________________________

    Dim GLBverRegPathLst(6) As String                       'INFO: Tablica przechowuje ścieżki rejestrów dla SOFTWARE\\MelroLia\\ (InstallPath, CurVer, etc)
    Dim melroLiaModulVer(1) As String                         'INFO: Tablica przechowuje numery instalowanych modułów MelroLia - WarAn na 1 Pozycji, GekOn na 2 pozycji


    '_____________________________ZMIENNE do ZWÓJMY NEXT STEP_________________
    Dim GLBaidCadFldrNazArr(2) As String                    'INFO: [NOWE] Tablica przechowuje nazwy katalogów MelroLia:  [0]=MelroLia fldr, [1]='oldWarAn', [2]='GekOn'


    '==BETA 7.1.8========     *tymczasowa pozycja sprawdzająca co jest w pliku INFO
    Dim glbPrevInstalInfo() As SByte = {0, 0, 0}
    '================

    ''' <summary>
    ''' Scans the four vendor roots under HKEY_CURRENT_USER. A product is registered in the parallel
    ''' glb*Arr arrays only when a folder derived from its profile exists and contains a file
    ''' matching "cad.exe". Products are appended in the order of searchedCadList and then in the
    ''' order of their subkeys.
    ''' </summary>
    Private Sub checkAndGetAllCad()
        Dim cadCurrProfile As String

        Dim currSubPathArr() As String
        Dim cadProfilesSubPathArr As Integer
        Dim glbCadProductName As String
        Dim subKeyToSearch() As String
        ReDim currSubPathArr(2)
        ReDim subKeyToSearch(7)

        '==ustawianie prametrow=====================================================================================
        addDebugStr(dbgForm, vbCrLf & "------------------ Procedura: getCadList()")
        Dim plotterPath As String
        Dim plotterProfilePath As String
        Dim searchPath As String
        Dim cadNumID As Integer

        '==Dla każdego CADa z TABLICY========                        
        '== Parametry do sprawdzenia:   subKeyToSearch(7):
        '== [0], Ścieżka w Rejestrze np.: CurProfile, czyli "Profiles"
        '== [1], Podścieżka Rejestru z folderami użytkownika np.: "\Settings"
        '== [2], Podścieżka Rejestru profilu np.: "\Config"
        '== [3], Parametr RejestruCAD.i1 np.: "PlotCfgPath" -> "C:\AutoCAD 2015\Plotters"
        '== [4], Parametr RejestruCAD.i2 np.:  - nieużywane
        '== [5]. Parametr RejestryCAD.i3 np.: "TextureMapPath" -> "C:\AutoCAD 2015\FONTS"
        '== [6]. Ilość UCIĘĆ ostatniego folderu z paramteru [5]. - taka ilość "\"
        Dim searchedCadList() As String
        ReDim searchedCadList(3)
        searchedCadList(0) = "Software\Autodesk\AutoCAD"
        searchedCadList(1) = "Software\Bricsys\Bricscad"
        searchedCadList(2) = "Software\ZWSoft"
        searchedCadList(3) = "Software\Gstarsoft\GstarCAD"

        '================================================================================================
        Dim subPathArr() As String
        Dim regSubKey As String
        ' Arrays are only appended to, never cleared. A second call adds the same products again
        ' after the first set.
        For Each searchPath In searchedCadList
            addDebugStr(dbgForm, vbTab & "CAD to SEARCH: " & searchPath)
            '==wyłapywanie folderów bo nazwie CAD
            Dim regKey As Microsoft.Win32.RegistryKey
            regKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(searchPath)
            If regKey Is Nothing = False Then
                Dim subKey() = (regKey.GetSubKeyNames)
                For Each subKeyName In subKey
                    addDebugStr(dbgForm, "current subKey to check: " & subKeyName)
                    '==sprwadzenie czy nazwa subfoldera (zilustrowana przykładowo jako "AutoCAD 2015"
                    If (LCase(regKey.Name & subKeyName)).Contains("cad") Then

                        '==startowa zmiana varebale na cały URL root
                        cadCurrProfile = regKey.Name & "\" & subKeyName
                        currSubPathArr(0) = subKeyName

                        '==Pozbycie zbęde na poczatku ciągu === wywalamy "HKEY_CURRENT_USER\"
                        cadCurrProfile = cadCurrProfile.Remove(0, 18)

                        addDebugStr(dbgForm, "znaleziony subKey: " & subKeyName)
                        cadNumID = 1
                        Dim regSubKeyIsNothing As Boolean
                        'INFO: PROBLEM! cadCurrProfile MUSI się minimalizować do NULLa aby zakończyć procedurę !!!! (inaczej będzie SKAZANA NA GŁĘBOKIE SPRAWDZANIE SUBKLUCZY P E R M A N E N T N!!
                        regSubKeyIsNothing = False
                        ' Each pass goes one level deeper, following the CurVer value or else the
                        ' first subkey, until a Profiles subkey exists. Registry key names ignore
                        ' case, so "\PROFILES" matches "Profiles". The loop also ends when the
                        ' current key is missing or has neither CurVer nor subkeys; then
                        ' regSubKeyIsNothing is True and the product is skipped.
                        Do While Microsoft.Win32.Registry.CurrentUser.OpenSubKey(cadCurrProfile & "\PROFILES", True) Is Nothing And regSubKeyIsNothing = False
                            If Microsoft.Win32.Registry.CurrentUser.OpenSubKey(cadCurrProfile, True) Is Nothing Then
                                regSubKeyIsNothing = True
                            Else
                                '==Ta część wchodzi na PODSPRAWDZENIU jeszcze niżej
                                regSubKey = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\" & cadCurrProfile, "CurVer", Nothing)
                                addDebugStr(dbgForm, vbTab & "subVal CurVer dla [" & cadCurrProfile & "]: " & regSubKey)
                                ' When there is no CurVer value, the first subkey in enumeration
                                ' order is taken as the version level.
                                If regSubKey Is Nothing Then
                                    subPathArr = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(cadCurrProfile).GetSubKeyNames
                                    If subPathArr.Length > 0 Then
                                        regSubKey = subPathArr(0)
                                        addDebugStr(dbgForm, vbTab & "subVal KLUCZ dla braku CURVER: " & regSubKey)
                                    End If
                                End If
                                If regSubKey Is Nothing Then
                                    regSubKeyIsNothing = True
                                Else
                                    cadCurrProfile = cadCurrProfile & "\" & regSubKey
                                    addDebugStr(dbgForm, vbTab & "search mainCadRegPath: " & cadCurrProfile)
                                    ' currSubPathArr has slots 0 to 2. Slot 0 holds the product
                                    ' subkey, so the descent can record two levels, in slots 1 and
                                    ' 2.
                                    currSubPathArr(cadNumID) = regSubKey
                                    cadNumID = cadNumID + 1
                                End If
                            End If
                        Loop

                        If regSubKeyIsNothing = False Then

                            '==DLA CADÓW ktore MAJĄ PLIK KONFIGU - wykonywane -> tikm że ścieżuka wersji CADa istnieje
                            addDebugStr(dbgForm, "Zmienna subPathArr: ")
                            For iArr = 0 To UBound(currSubPathArr)
                                addDebugStr(dbgForm, vbTab & "[" & iArr & "]: " & currSubPathArr(iArr))
                            Next
                            glbCadProductName = ""

                            ' The first matching case wins. The "zwcad " case, with its trailing
                            ' space, must stay above the plain "zwcad" case, because every name it
                            ' matches also matches "zwcad". If no case matches, subKeyToSearch
                            ' keeps the previous product's entries and the product name stays
                            ' empty.
                            Select Case True
                                '==== AUTOCAD ==================================================================================
                                Case (LCase(regKey.Name & subKeyName)).Contains("autocad")
                                    '==startowa zmiana varebale na cały URL root
                                    subKeyToSearch(0) = ""
                                    subKeyToSearch(1) = ""                    'dla AutoCAD-a brak parametru w rejestrze [irrelevant]
                                    subKeyToSearch(2) = "\General"
                                    subKeyToSearch(3) = "PrinterConfigDir"    'PlotCfgPath
                                    subKeyToSearch(4) = "ProductName"         'BRAK FullVersion; ale jest: "ProductName" tylko: AutoCAD (bez wersji)
                                    subKeyToSearch(5) = "ACADDRV"             'TextureMapPath // tutaj nie get, tylko statyczne rozszerzenie INSTALLpatha
                                    subKeyToSearch(6) = "1"                   'Ilość ucięć ostatniego folderu
                                    glbCadProductName = "AutoCAD " & LCase(currSubPathArr(0))

                                    '==== BRICSCAD ==================================================================================
                                Case (LCase(regKey.Name & subKeyName)).Contains("bricscad")
                                    '==startowa zmiana varebale na cały URL root
                                    subKeyToSearch(0) = "CurProfile"
                                    subKeyToSearch(1) = "\Settings"
                                    subKeyToSearch(2) = "\Config"
                                    subKeyToSearch(3) = "PlotCfgPath"
                                    subKeyToSearch(4) = "FullVersion"         'BRAK ProductName; ale jest dwie info: 1. BricsCAD (bez wersji) / 2. FullVersion: BricsCAD V20 (x64) [Build 19.1.24.2 Release]
                                    subKeyToSearch(5) = "TextureMapPath"
                                    subKeyToSearch(6) = "3"                   'Ilość ucięć ostatniego folderu
                                    glbCadProductName = "BricsCAD " & LCase(currSubPathArr(0))

                                    '==== librCAD (albo ZWCAD)  ==================================================================================
                                Case (LCase(regKey.Name & subKeyName)).Contains("zwcad ")
                                    '==startowa zmiana varebale na cały URL root
                                    subKeyToSearch(0) = ""
                                    subKeyToSearch(1) = ""                    'BRAK CurProfile (trzeba ustawić ręcznie jako []).
                                    subKeyToSearch(2) = "\Config"
                                    subKeyToSearch(3) = "PLOTCONFIGPATH"      'BRAK PlotCfgPath Jest OD RAZU Katalog DOMYŚLNY
                                    subKeyToSearch(4) = "ProductName"
                                    subKeyToSearch(5) = "Help"                 'BRAK TextureMapPath (trzeba szukać poza rejestrem -) a dokladnie: katalogu + \Fonts
                                    subKeyToSearch(6) = "1"                   'Ilość ucięć ostatniego folderu do PlotCfgPath
                                    glbCadProductName = currSubPathArr(0)

                                    '==== ZWCAD ==================================================================================
                                Case (LCase(regKey.Name & subKeyName)).Contains("zwcad")
                                    '==startowa zmiana varebale na cały URL root
                                    subKeyToSearch(0) = ""
                                    subKeyToSearch(1) = ""                    'BRAK CurProfile (trzeba ustawić ręcznie jako []).; ale w CurVer jest rzeczywista WERSJA : "19.1.4.1"
                                    subKeyToSearch(2) = "\Config"
                                    subKeyToSearch(3) = "PLOTCONFIGPATH"      'BRAK PlotCfgPath Jest OD RAZU Katalog DOMYŚLNY
                                    subKeyToSearch(4) = "brak"                   'BRAK: Może być po prostu: ZWCAD
                                    subKeyToSearch(5) = "ZWCADHELPPATH"                 'BRAK TextureMapPath (trzeba szukać poza rejestrem -) a dokladnie: katalogu + \Fonts
                                    ' For ZWCAD, the first key found below the product key is read
                                    ' as a year number, so it must be numeric for CInt. Below
                                    ' 2020, three trailing folders are cut; otherwise one.
                                    If CInt(currSubPathArr(1)) < 2020 Then
                                        subKeyToSearch(6) = "3"                    'Ilość ucięć ostatniego folderu do PlotCfgPath
                                    Else
                                        subKeyToSearch(6) = "1"
                                    End If
                                    glbCadProductName = "ZWCAD " & LCase(currSubPathArr(1))

                                    '==== GstarCAD ==================================================================================
                                Case (LCase(regKey.Name & subKeyName)).Contains("gstarcad")
                                    '==startowa zmiana varebale na cały URL root
                                    subKeyToSearch(0) = ""
                                    subKeyToSearch(1) = ""
                                    subKeyToSearch(2) = "\General"
                                    subKeyToSearch(3) = "PrinterConfigDir"
                                    subKeyToSearch(4) = "ProductName"
                                    subKeyToSearch(5) = "ACADDRV"             'TextureMapPath // tutaj nie get, tylko statyczne rozszerzenie INSTALLpatha
                                    subKeyToSearch(6) = "1"
                                    glbCadProductName = "GstarCAD " & LCase(currSubPathArr(0))

                            End Select
                            addDebugStr(dbgForm, vbTab & "tmpProductName: " & glbCadProductName)

                            '==== ITERACJA 2: ===============================================================================
                            '==Wyłapanie jak się nazywa UŻYWANY AKTUALNIE profil w koknretnym CADzie (w naszym przypadku Default, albo User,etc.)
                            regSubKey = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\" & cadCurrProfile & "\Profiles", subKeyToSearch(0), Nothing)
                            If regSubKey Is Nothing Then
                                regSubKey = "Default"
                            End If

                            '==== ITERACJA 3: ==============================================================================
                            '==z wyłapanego (v. ITERACJA 2) bierzemy ZNANY koknretny katalog "Default)
                            plotterProfilePath = "HKEY_CURRENT_USER\" & cadCurrProfile & "\Profiles\" & regSubKey

                            '==TYLKO DLA cadów z SAMĄ ścieżką PLOTERÓW (bez info o katalogu główbnym, tj ( "AutoCAD 2015"):===

                            '==Pobranie teraz WARTOŚCI z dokładnego PEŁNEGO RECORDa rejestru
                            If subKeyToSearch(6).Length = 1 Then
                                '==Poniżej najpierw wyłapywanie folderu głównego cada -> np. z ścieżki "C:\AutoCAD 2015\FONTS" gdzieś na końcu dorepetowanie na końcu [\Fonts]
                                plotterPath = My.Computer.Registry.GetValue(plotterProfilePath & subKeyToSearch(2), subKeyToSearch(5), Nothing)
                                addDebugStr(dbgForm, vbTab & "hddPath REGKEY: " & plotterPath)

                                addDebugStr(dbgForm, vbTab & vbTab & "hddPath REGKEY: " & plotterProfilePath & subKeyToSearch(2))
                                addDebugStr(dbgForm, vbTab & vbTab & "hddPath REGVALUE: " & subKeyToSearch(5))
                                For iArr = 1 To CInt(subKeyToSearch(6))
                                    plotterPath = System.IO.Path.GetDirectoryName(plotterPath)
                                Next
                            End If
                            addDebugStr(dbgForm, vbTab & "hddPath: " & plotterPath)
                            ' "BRAK" replaces Nothing so that the string calls below do not fail.
                            ' It is not expected to exist as a folder.
                            If plotterPath Is Nothing Then plotterPath = "BRAK"
                            If plotterPath.Contains("%SystemDrive%") Then
                                plotterPath = plotterPath.Replace("%SystemDrive%", GetEnvironmentVariable("SystemDrive"))
                            End If
                            If plotterPath.Contains("%ProgramFiles%") Then
                                plotterPath = plotterPath.Replace("%ProgramFiles%", GetEnvironmentVariable("ProgramFiles"))
                            End If
                            If plotterPath.Contains("x86") = False Then
                                plotterPath = plotterPath.Replace(GetEnvironmentVariable("ProgramFiles"), GetEnvironmentVariable("ProgramFiles") & " (x86)")
                            End If
                            addDebugStr(dbgForm, vbTab & "hddPath po korekcie %ProgramFiles%: " & plotterPath)

                            If System.IO.Directory.Exists(plotterPath) = False Then
                                ' This removes every " (x86)", including one that came from the
                                ' registry value itself.
                                plotterPath = plotterPath.Replace(" (x86)", "")
                                addDebugStr(dbgForm, vbTab & "hddPath po usunięciu ' (x86)': " & plotterPath)
                            End If
                            addDebugStr(dbgForm, vbTab & "Czy hddPath istnieje?: " & System.IO.Directory.Exists(plotterPath))

                            '==Tylko jeżeli katalog z programami  istnieje -> co ma sens
                            cadProfilesSubPathArr = -1
                            If System.IO.Directory.Exists(plotterPath) Then
                                Dim files = My.Computer.FileSystem.GetFiles(
                                    plotterPath, FileIO.SearchOption.SearchTopLevelOnly)
                                cadProfilesSubPathArr = findStrInArr(files, "cad.exe")
                            End If
                            addDebugStr(dbgForm, vbTab & "Czy EXE znaleziony?: " & cadProfilesSubPathArr)

                            If cadProfilesSubPathArr <> -1 Then
                                ' The next slot is one past the end of glbCadProductNameArr. Every
                                ' array below is grown with ReDim Preserve to this same index, so
                                ' one index names the same CAD in all of them. A new per-CAD array
                                ' must follow the same pattern, or the indexes drift apart.
                                Dim glbCadUniqueProduct As Integer
                                If glbCadProductNameArr Is Nothing Then
                                    glbCadUniqueProduct = 0
                                Else
                                    glbCadUniqueProduct = UBound(glbCadProductNameArr) + 1
                                End If
                                '==Zamiana na NAZWĘ mało ludzką - do wyświetlenia
                                ReDim Preserve glbCadProductNameArr(glbCadUniqueProduct)
                                glbCadProductNameArr(glbCadUniqueProduct) = glbCadProductName
                                addDebugStr(dbgForm, vbTab & "zmienna glbCadProductName(cadNumId): " & glbCadProductNameArr(glbCadUniqueProduct))

                                ReDim Preserve glbCadHddFldrArr(glbCadUniqueProduct)
                                glbCadHddFldrArr(glbCadUniqueProduct) = plotterPath
                                addDebugStr(dbgForm, vbTab & "zmienna glbCadHddFldrArr(cadNumId): " & glbCadHddFldrArr(glbCadUniqueProduct))

                                ReDim Preserve glbCadMainRegPathArr(glbCadUniqueProduct)
                                glbCadMainRegPathArr(glbCadUniqueProduct) = "HKEY_CURRENT_USER\" & cadCurrProfile
                                addDebugStr(dbgForm, vbTab & "zmienna glbCadMainRegPath(cadNumId): " & glbCadMainRegPathArr(glbCadUniqueProduct))

                                ReDim Preserve glbCadCurProfileRegPathArr(glbCadUniqueProduct)
                                glbCadCurProfileRegPathArr(glbCadUniqueProduct) = plotterProfilePath
                                addDebugStr(dbgForm, vbTab & "zmienna glbCadCurProfileRegPath(cadNumId): " & glbCadCurProfileRegPathArr(glbCadUniqueProduct))

                                ReDim Preserve glbCadFldrRegKeyArr(glbCadUniqueProduct)
                                glbCadFldrRegKeyArr(glbCadUniqueProduct) = "HKEY_CURRENT_USER\" & cadCurrProfile & subKeyToSearch(1)
                                addDebugStr(dbgForm, vbTab & "zmienna glbCadFldrRegKeyArr(cadNumId): " & glbCadFldrRegKeyArr(glbCadUniqueProduct))

                                '==odczyt katalogu plotterów
                                ReDim Preserve glbCadPloterHddFldrArr(glbCadUniqueProduct)
                                ' The plotter folder may be Nothing when the profile lacks the
                                ' value.
                                regSubKey = My.Computer.Registry.GetValue(glbCadCurProfileRegPathArr(glbCadUniqueProduct) & subKeyToSearch(2), subKeyToSearch(3), Nothing)
                                glbCadPloterHddFldrArr(glbCadUniqueProduct) = regSubKey
                                addDebugStr(dbgForm, vbTab & "zmienna glbCadPloterHddFldrArr(cadNumId): " & glbCadPloterHddFldrArr(glbCadUniqueProduct))

                                '==Odczyt fodlera UŻYTKOWNIKA (gdzie jest prywatny MelroLia user)
                                ReDim Preserve glbUserDirCadHddFldfArr(glbCadUniqueProduct)
                                ' For AutoCAD, ZWCAD and GstarCAD, slot 1 is empty, so the value
                                ' is read from the product key itself. For BricsCAD it is read
                                ' from its \Settings subkey.
                                regSubKey = My.Computer.Registry.GetValue(glbCadFldrRegKeyArr(glbCadUniqueProduct), "RoamableRootFolder", Nothing)

                                '==poniższe uzupełnienie jest nieczytelne W ZAŁOŻENIU INSTALATORA (RoamableRootFolder jest NOWE w CADach)

                                If regSubKey Is Nothing Then
                                    If LCase(regKey.Name & subKeyName).Contains("zwcad") Then
                                        '== ZAPIS DO REJESTRU W "HKEY_CURRENT_USER\SOFTWARE\ZWSoft\ZWCAD\2020\Folders"!!!! value = RoamableRootFolder
                                        regSubKey = My.Computer.Registry.GetValue(glbCadCurProfileRegPathArr(glbCadUniqueProduct) & "\Config", "PLOTCONFIGPATH", Nothing)
                                        ' Without that value too, the slot stays Nothing, as for
                                        ' AutoCAD and BricsCAD below.
                                        If regSubKey IsNot Nothing Then
                                            regSubKey = System.IO.Path.GetDirectoryName(regSubKey.Trim("\"))
                                            regSubKey = regSubKey.Trim("\") & "\"
                                            ' cadCurrProfile carries no hive prefix, so the key is
                                            ' passed together with Registry.CurrentUser as the root.
                                            addToRegistry2({cadCurrProfile, "RoamableRootFolder", regSubKey}, "STRING", Microsoft.Win32.Registry.CurrentUser)
                                        End If
                                    End If
                                    If LCase(regKey.Name & subKeyName).Contains("gstarcad") Then
                                        '== ZAPIS DO REJESTRU W "HKEY_CURRENT_USER\Software\Gstarsoft\GstarCAD\6.6.6\Folders"!!!! value = RoamableRootFolder
                                        regSubKey = My.Computer.Registry.GetValue(glbCadCurProfileRegPathArr(glbCadUniqueProduct) & "\General", "ToolPalettePath", Nothing)
                                        ' For GstarCAD, two parents of ToolPalettePath are taken.
                                        ' For example, "C:\U\G\Support\Palettes\" becomes
                                        ' "C:\U\G\". Without ToolPalettePath the slot stays Nothing.
                                        If regSubKey IsNot Nothing Then
                                            regSubKey = System.IO.Path.GetDirectoryName(regSubKey.Trim("\"))
                                            regSubKey = System.IO.Path.GetDirectoryName(regSubKey.Trim("\"))
                                            regSubKey = regSubKey.Trim("\") & "\"
                                            addToRegistry2({cadCurrProfile, "RoamableRootFolder", regSubKey}, "STRING", Microsoft.Win32.Registry.CurrentUser)
                                        End If
                                    End If
                                End If

                                ' For AutoCAD and BricsCAD, no fallback exists, so this slot stays
                                ' Nothing when the CAD has no RoamableRootFolder value.
                                glbUserDirCadHddFldfArr(glbCadUniqueProduct) = regSubKey
                                addDebugStr(dbgForm, vbTab & "zmienna glbUserDirCadHddFldfArr(cadNumId): " & glbUserDirCadHddFldfArr(glbCadUniqueProduct))

                                ReDim Preserve glbTrustedPathRegPathArr(glbCadUniqueProduct)
                                ' Registry path of the profile's Variables subkey, under which
                                ' TRUSTEDPATH is kept per CAD.
                                glbTrustedPathRegPathArr(glbCadUniqueProduct) = glbCadCurProfileRegPathArr(glbCadUniqueProduct) & "\Variables"
                                addDebugStr(dbgForm, vbTab & "zmienna glbTrustedPathRegPathArr(cadNumId): " & glbTrustedPathRegPathArr(glbCadUniqueProduct))

                            End If
                        End If

                    End If
                Next
            End If
        Next

        addDebugStr(dbgForm, "------------------ ")
        addDebugStr(dbgForm, "Zmienna glbCadProductNameArr: ")
        addDebugStr(dbgForm, glbCadProductNameArr)
        addDebugStr(dbgForm, "Zmienna glbUserDirCadHddFldfArr: ")
        addDebugStr(dbgForm, glbUserDirCadHddFldfArr)
        addDebugStr(dbgForm, "Zmienna glbCadFldrRegKeyArr: ")
        addDebugStr(dbgForm, glbCadFldrRegKeyArr)
        addDebugStr(dbgForm, "Zmienna glbCadPloterHddFldrArr: ")
        addDebugStr(dbgForm, glbCadPloterHddFldrArr)
        addDebugStr(dbgForm, "Zmienna glbTrustedPathRegPathArr: ")
        addDebugStr(dbgForm, glbTrustedPathRegPathArr)
        addDebugStr(dbgForm, "Zmienna glbCadMainRegPathArr: ")
        addDebugStr(dbgForm, glbCadMainRegPathArr)
        addDebugStr(dbgForm, "Zmienna glbCadCurProfileRegPathArr: ")
        addDebugStr(dbgForm, glbCadCurProfileRegPathArr)

    End Sub

    '-------------------------------------------------------------------------------------------------------
    '                          SET CORRECT CAD ARR
    '--- USTAWIENIE CZY DANY CAD JEST POPRAWNY:
    '--- nie przez to czy INSTALLER go obsługuje, ale po prostu inclusion w eliminacji rozwiązania convert (np. nie uzywany w CADzie przez USERA)
    '--- UWAGA: Kolejność ma znaczenie ! Do czeg.o trzeba wykonać po sobie czeknięcie ZWCADa
    Private Sub setCorrectCadArr(ByVal cadNazToRemoveArr)
        ' Appends to glbCorrCadArr the index of each product whose name contains none of the given
        ' fragments, ignoring case. The indexes match the parallel glb*Arr arrays.
        ' glbCadProductNameArr must already hold at least one entry, or UBound fails.
        Dim i As Integer
        Dim glbCurrPrdName As String
        Dim [rem] As String
        Dim toRemove As Integer
        For i = 0 To UBound(glbCadProductNameArr)
            toRemove = 0
            glbCurrPrdName = glbCadProductNameArr(i)
            For Each [rem] In cadNazToRemoveArr
                'INFO: IF COŚ sprawdzamy, czy GLOBAL zawiera COŚtam. Jeżeli TAK i NOT TAK to zmiennna WSTAW dla danego Array POMINĄĆ
                If LCase(glbCurrPrdName).Contains(LCase([rem])) Then
                    toRemove = 1
                End If
            Next
            '==Sprawdzanie czy i-ty element określoa NIEOBSŁĘGIWANY cad (tj. element do usunięcia z Array NAZW CADów)
            If toRemove = 0 Then glbCorrCadArr.addToArr({i})
        Next

    End Sub

    ''' <summary>
    ''' Takes the module number from the first command-line argument, sizes and labels every tab
    ''' page, checks the required files, picks the tab order, and shows the administrator notice
    ''' before the form itself appears.
    ''' </summary>
    Public Sub New()
        Dim bgImage As System.Drawing.Bitmap
        Dim errInfoStrArr() As String
        Dim errCodeArr() As Integer
        Dim lbl As Label
        Dim lnk As LinkLabel
        Dim errSum As Integer
        Dim errIdx As Double

        glbLanguage = "pl-PL"
        ' The cultures are set before InitializeComponent, so localized form resources and
        ' My.Resources.Statements load in Polish. This also makes CDbl below use the comma as the
        ' decimal separator.
        Thread.CurrentThread.CurrentUICulture = New CultureInfo(glbLanguage)
        Thread.CurrentThread.CurrentCulture = New CultureInfo(glbLanguage)
        InitializeComponent()

        ' An argument is required, and it must be numeric. Values other than 1, 2 and 3 keep the
        ' GekOn background and leave both flags False.
        glbWhichModuleToInstall = CDbl(My.Application.CommandLineArgs(0))
        bgImage = My.Resources.GekOnbground_v1
        Select Case glbWhichModuleToInstall
            Case 1
                isWarAnToInstal = False
                isGeekOnToInstal = True
                bgImage = My.Resources.GekOnbground_v1
            Case 2
                isWarAnToInstal = True
                isGeekOnToInstal = False
                bgImage = My.Resources.WarAnbground_v1
            Case 3
                isWarAnToInstal = False
                isGeekOnToInstal = False
                bgImage = My.Resources.GekOn_WarAnbground_v1
        End Select

        GLBtestReleaseTrg = False
        glbShowDebugFrmTrg = False

        '==skalowanie od DPI
        Using gr As Graphics = Me.CreateGraphics()
            ' Scale factors relative to 96 DPI. At 144 DPI both are 1.5, so 992 × 1.5 = 1488
            ' pixels. They are needed after InitializeComponent and before any of the sizing
            ' below.
            glbDX = gr.DpiX / 96
            glbDY = gr.DpiY / 96
        End Using

        If GLBtestReleaseTrg = False Then
            ' GLBtestReleaseTrg is set False just above, so this always runs.
            Panel1.Size = New Size(992 * glbDX, 26 * glbDY)
            Panel3.Size = New Size(10 * glbDX, 26 * glbDY)
        End If

        ' The flag is False here, so dbgForm stays Nothing, and every addDebugStr call receives
        ' Nothing as its form.
        If glbShowDebugFrmTrg Then
            dbgForm = New Form1
            dbgForm.Show()
            dbgForm.StartPosition = FormStartPosition.Manual
        End If

        mainTabLabel.Size = New Point(910 * glbDX, 571 * glbDY)
        lbl_InstVer.Visible = False

        For Each tabPg As TabPage In mainTabLabel.TabPages
            tabPg.BackgroundImage = bgImage
            tabPg.BackgroundImageLayout = ImageLayout.Stretch

            lbl = New Label
            lbl.Location = New Point(24 * glbDX, 502 * glbDY)
            lbl.AutoSize = True
            lbl.Name = "lbl_" & tabPg.Name & "_InstVer_noResize"
            lbl.Text = "MelroLia setup " & instVer
            lbl.Font = New Font("Arial", 9.0!, FontStyle.Bold, GraphicsUnit.Point, CType(238, Byte))
            lbl.BackColor = Color.Transparent
            lbl.ForeColor = Color.Gainsboro
            AddHandler lbl.Click, AddressOf lblTabInstVer_Click
            tabPg.Controls.Add(lbl)

            lnk = New LinkLabel
            lnk.Location = New Point(24 * glbDX, 515 * glbDY)
            lnk.AutoSize = True
            lnk.Name = "lbl_" & tabPg.Name & "_wwwGekon_noResize"
            lnk.Text = "www.one.example"
            lnk.Font = New Font("Arial", 9.0!, FontStyle.Bold, GraphicsUnit.Point, CType(238, Byte))
            lnk.BackColor = Color.Transparent
            lnk.ForeColor = Color.Gold
            lnk.LinkColor = Color.Gold
            ' The link area covers the first 15 characters, which is the whole current text.
            ' Changing the text needs a matching length here.
            lnk.LinkArea = New LinkArea(0, 15)
            AddHandler lnk.Click, AddressOf lnkWwwGekon_Click
            tabPg.Controls.Add(lnk)

            lnk = New LinkLabel
            ' x = 140 puts the second link to the right of the first, on the same line.
            lnk.Location = New Point(140 * glbDX, 515 * glbDY)
            lnk.AutoSize = True
            lnk.Name = "lbl_" & tabPg.Name & "_wwwWarAn_noResize"
            lnk.Text = "www.two.example"
            lnk.Font = New Font("Arial", 9.0!, FontStyle.Bold, GraphicsUnit.Point, CType(238, Byte))
            lnk.BackColor = Color.Transparent
            lnk.ForeColor = Color.Gold
            lnk.LinkColor = Color.Gold
            lnk.LinkArea = New LinkArea(0, 15)
            AddHandler lnk.Click, AddressOf lnkWwwWarAn_Click
            tabPg.Controls.Add(lnk)
        Next

        ' This is the process working directory, so the file check depends on where the setup was
        ' started from, not where the program file lies.
        startInstlerDir = Environment.CurrentDirectory

        ' Array literals replace the declared arrays, so the declared bounds do not limit them.
        ' GLBaidCadFldrNazArr now holds six folders, not three.
        GLBverRegPathLst = {"SOFTWARE\MelroLia\", "CurVer", "InstallPath", "WorkingFilePath", "RegisteredToCad", "InstallBetaPath", "cadNames"}
        GLBaidCadFldrNazArr = {"MelroLia Main", "MelroLia Main\oldWarAn", "MelroLia Main\GekOn", "MelroLia Main\oldWarAn\konfig", "MelroLia Main\GekOn\konfig", "MelroLia Main\comm"}
        glbOpenDCLsetupFileNaz = "OpenDCL.Runtime.8.0.4.0.msi"

        '==sprawdzenie plików instalacyjnych
        errInfoStrArr = {My.Resources.Statements.String62,
                         My.Resources.Statements.String63,
                         My.Resources.Statements.String64,
                         My.Resources.Statements.String65,
                         My.Resources.Statements.String66}
        ReDim errCodeArr(2)
        ' The assignment replaces the ReDim above. Code i pairs with message i of errInfoStrArr,
        ' so at most five codes may come back.
        errCodeArr = checkMelroLiaFiles(startInstlerDir, {"WarAnHistory.txt", "GekOnHistory.txt"}, {"WarAn-Config.txt", "GekOn-Config.txt"})

        GLBaidCadErrInfo = ""
        For errIdx = 0 To UBound(errCodeArr)
            If errCodeArr(errIdx) <> 0 Then
                GLBaidCadErrInfo = GLBaidCadErrInfo & "  KOD BŁĘDU " & errCodeArr(errIdx) & ": " & errInfoStrArr(errIdx) & vbCrLf
                errSum = errSum + errCodeArr(errIdx)
            End If
        Next

        ' Any non-zero code limits the wizard to the intro page and the error page. Otherwise the
        ' licence page follows the intro.
        If GLBaidCadErrInfo <> "" Then
            glbTabOrderSelectArr = {"Tab_0_Intro", "TabErrInfo>TabErrFldrInfo"}
        Else
            glbIsBetaInstalation = ""
            errIdx = findStrInArr(melroLiaModulVer, "BETA")
            If errIdx <> -1 Then
                glbIsBetaInstalation = " BETA"
                ' A VB bound gives Count + 1 slots, so the last slot stays Nothing.
                Dim betaLblArr(mainTabLabel.TabPages.Count) As Label
                Dim betaLblId As Integer = 0
                For Each tabPgBeta As TabPage In mainTabLabel.TabPages
                    lbl = New Label
                    lbl.Location = New Point(8 * glbDX, 63 * glbDY)
                    lbl.AutoSize = True
                    lbl.Name = "lbl_" & tabPgBeta.Name & "_Beta_noResize"
                    lbl.Text = "BETA"
                    lbl.Font = New Font("Arial Black", 20.25!, FontStyle.Bold, GraphicsUnit.Point, CType(238, Byte))
                    lbl.ForeColor = Color.Red
                    lbl.BackColor = Color.Transparent
                    betaLblArr(betaLblId) = lbl
                    tabPgBeta.Controls.Add(lbl)
                    betaLblId = betaLblId + 1
                Next
            End If
            glbTabOrderSelectArr = {"Tab_0_Intro", "Tab_1_Lic"}
        End If

        tabsInit("Tab_0_Intro")
        StartPosition = FormStartPosition.CenterScreen

        ' The notice is shown modally inside the constructor, before the form opens. It appears
        ' only when the process holds the Administrators role; under UAC, that means an elevated
        ' run.
        If My.User.IsInRole(ApplicationServices.BuiltInRole.Administrator) Then
            infoFrm = New frmInfo
            infoFrm.StartPosition = FormStartPosition.CenterScreen
            infoFrm.Text = My.Resources.Statements.infoStr1
            infoFrm.lbl_main_infoFrm.Text = My.Resources.Statements.infoStr2
            infoFrm.lbl_info_infoFrm.Text = My.Resources.Statements.infoStr3
            infoFrm.btn_Close_infoFrm.Text = My.Resources.Statements.infoStr4
            infoFrm.ShowDialog(Me)
        End If
    End Sub
End Class
