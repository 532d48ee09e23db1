' Runs the later install screens and the install itself. The CAD-version checkboxes allow Next
' only while at least one box is ticked, and the Next/Prev buttons move through the tab order kept
' in glbTabOrderSelectArr. Confirming does the installation from global paths and flags set on
' earlier screens. It writes the install and config folders to the current-user registry, then
' handles each selected CAD in turn: plotter files, trusted paths, and the recorded product names.
' After that it migrates or patches the module config files, copies start and package files, and
' picks the next tab; copyUserCnfFiles merges an old settings file into a new template during
' migration.
Option Compare Text
Option Explicit On

Partial Public Class Form2
    Inherits System.Windows.Forms.Form

    '+++ ekran nr 3   *******************************************************************************************************************************

    '-- jeśli wybrano zmianę stron sprawdza że jest zaznaczona co najmniej jedna wersja CADa 

    Private Sub lbl_cad7_twoCAD_Click(sender As Object, e As EventArgs) Handles lbl_cad7_twoCAD.Click
        ' After checkObjStatus acts on the checkbox this label belongs to, the validation is
        ' re-run so the Next button and error box match the box's state.
        checkObjStatus(cb_cad7_twoCAD)
        getAcVerTwoCad(cb_cad7_twoCAD)
    End Sub

    ''' <summary>
    ''' Each of the eight checkbox handlers only re-runs the same validation, so the check always
    ''' sees the state after the change.
    ''' </summary>
    Private Sub cb_cad0_twoCAD_CheckedChanged(sender As Object, e As EventArgs) Handles cb_cad0_twoCAD.CheckedChanged
        getAcVerTwoCad(cb_cad0_twoCAD)
    End Sub
    Private Sub cb_cad1_twoCAD_CheckedChanged(sender As Object, e As EventArgs) Handles cb_cad1_twoCAD.CheckedChanged
        getAcVerTwoCad(cb_cad1_twoCAD)
    End Sub
    Private Sub cb_cad2_twoCAD_CheckedChanged(sender As Object, e As EventArgs) Handles cb_cad2_twoCAD.CheckedChanged
        getAcVerTwoCad(cb_cad2_twoCAD)
    End Sub
    Private Sub cb_cad3_twoCAD_CheckedChanged(sender As Object, e As EventArgs) Handles cb_cad3_twoCAD.CheckedChanged
        getAcVerTwoCad(cb_cad3_twoCAD)
    End Sub
    Private Sub cb_cad4_twoCAD_CheckedChanged(sender As Object, e As EventArgs) Handles cb_cad4_twoCAD.CheckedChanged
        getAcVerTwoCad(cb_cad4_twoCAD)
    End Sub
    Private Sub cb_cad5_twoCAD_CheckedChanged(sender As Object, e As EventArgs) Handles cb_cad5_twoCAD.CheckedChanged
        getAcVerTwoCad(cb_cad5_twoCAD)
    End Sub
    Private Sub cb_cad6_twoCAD_CheckedChanged(sender As Object, e As EventArgs) Handles cb_cad6_twoCAD.CheckedChanged
        getAcVerTwoCad(cb_cad6_twoCAD)
    End Sub
    Private Sub cb_cad7_twoCAD_CheckedChanged(sender As Object, e As EventArgs) Handles cb_cad7_twoCAD.CheckedChanged
        getAcVerTwoCad(cb_cad7_twoCAD)
    End Sub

    'sprawdzamy czy wybrano co najmniej jedną wersję CADa:
    Private Sub getAcVerTwoCad(ByVal cb_objToChange As Object)
        ' Counts how many of the eight CAD checkboxes are ticked; for example, if only
        ' cb_cad3_twoCAD is ticked, cntr ends at 1, so Next is enabled and the error box is
        ' hidden.
        Dim cntr As Integer = 0

        ' The range 0 to 7 matches the eight checkboxes named cb_cad0_twoCAD to cb_cad7_twoCAD;
        ' adding a ninth box needs both this bound and a new handler.
        For x = 0 To 7 Step 1
            ' Find with True also searches nested containers such as tab pages, and taking element
            ' (0) requires that a control with each built name exists.
            If CType(Me.Controls.Find("cb_cad" & CStr(x) & "_twoCAD", True)(0), CheckBox).Checked Then cntr += 1
        Next

        ' With at least one version ticked, the user may go on; with none, Next is disabled and
        ' the error text shown.
        If cntr > 0 Then
            btn_twoCAD_Next.Enabled = True
            rtb_errInfo_twoCAD.Visible = False
        Else
            btn_twoCAD_Next.Enabled = False
            rtb_errInfo_twoCAD.Visible = True
        End If
    End Sub

    '*** przyciski NEXT-PREV   *******************************************************************************************************************

    Private Sub btn_Confirm_Prev_Click(sender As Object, e As EventArgs) Handles btn_Confirm_Prev.Click
        ' Prev and Next both pass the shared tab-order array, so the direction string alone
        ' decides which neighbouring tab opens.
        selectNewTab(glbTabOrderSelectArr, "PREV")
    End Sub
    Private Sub btn_choosePack_Next_Click(sender As Object, e As EventArgs) Handles btn_choosePack_Next.Click
        selectNewTab(glbTabOrderSelectArr, "NEXT")
    End Sub
    Private Sub btn_Confirm_Next_Click(sender As Object, e As EventArgs) Handles btn_Confirm_Next.Click

        ' The view moves to the next tab first, and all install work below then runs inside this
        ' same click handler.
        selectNewTab(glbTabOrderSelectArr, "NEXT")

        Timer1.Start()

        Delay(1)
        addDebugStr(dbgForm, vbCrLf & "----------- Procedura     btn_Confirm_Next_Click")

        Dim CadItmNum As SByte

        ' The doubled-backslash copy of the config path is what the later setq lines write inside
        ' quoted strings, where a single backslash would be read as an escape.
        Const backSlash As String = "\"

        '---- zmiana kodowania katalogów z SINGLE BACKSLASH na DOUBLE BACKSLASH:
        Dim glbFullCnfFldrPathDBS As String = Replace(glbFullCnfFldrPath, backSlash, "\\")

        ' The config folder is created only when the package itself is being installed; the
        ' framework call does not fail if the folder already exists.
        If glbIsMelroLiaToInstall Then My.Computer.FileSystem.CreateDirectory(glbFullCnfFldrPath)
        '==================================================================================

        If GLBtestReleaseTrg = False Then Delay(8) '-------------------------------  !!! DLA TESTÓW
        ' Module choice 3 gets its own install tab set up before the start files are built.
        If glbWhichModuleToInstall = 3 Then tabsInit("TabInstall_WarAn")
        '=================================================================================
        If GLBtestReleaseTrg = False Then Delay(2)
        addDebugStr(dbgForm, " WEJŚCIE do: makeStrtLspFile ")
        makeStrtLspFile() '-- tworzenie plików: "MelroLia-FirstRun.fas" oraz  "MelroLia-StartRun.lsp" dla AutoCADa i BricsCADa
        addDebugStr(dbgForm, " WYSZEDŁ z: makeStrtLspFile ")

        If GLBtestReleaseTrg = False Then Delay(4) ''-------------------------------  !!! DLA TESTÓW

        '==================================================================================
        Dim strtExtnsnArr As String()
        ' The extension list drives the start-file copy loop near the end of the method: test
        ' builds use only plain .lsp files.
        If GLBtestReleaseTrg Then
            Dim extenArr0 As String() = {".lsp"}
            strtExtnsnArr.addToArr(extenArr0)
        Else
            ' Release builds copy the three compiled start-file variants instead.
            Dim extenArr0 As String() = {".fas", ".zel", ".des"}
            strtExtnsnArr = extenArr0

        End If

        ' Each addToRegistry2 call here passes {key, value name, data} under the current-user
        ' root; this one stores the config folder.
        addToRegistry2({GLBverRegPathLst(0), GLBverRegPathLst(3), glbFullCnfFldrPath}, "STRING", Microsoft.Win32.Registry.CurrentUser)    '<<---------  ZAPIS DO REJESTRU -------------------------------
        ' Value name index 2 is used for the install folder normally and index 5 for a beta
        ' install (non-empty glbIsBetaInstalation); the module registry writes later reuse this
        ' index.
        Dim instMainReestrFldrNo As SByte = 2 : If glbIsBetaInstalation <> "" Then instMainReestrFldrNo = 5

        ' Stores the install folder under the value name picked just above.
        addToRegistry2({GLBverRegPathLst(0), GLBverRegPathLst(instMainReestrFldrNo), glbFullInstallFldrPath}, "STRING", Microsoft.Win32.Registry.CurrentUser)    '<<---------  ZAPIS DO REJESTRU -------------------------------
        ' Writes the count of selected CADs, so with three selected the value starts as "3". The
        ' loop below then appends product names to this same value.
        addToRegistry2({GLBverRegPathLst(0), GLBverRegPathLst(6), CStr(1 + UBound(glbForWhichCadDoInstall))}, "STRING", Microsoft.Win32.Registry.CurrentUser)

        addDebugStr(dbgForm, " WEJŚCIE do: For x = 0 To UBound(glbForWhichCadDoInstall) ")

        '---------------------------------------------------------------------------------------------------------------
        '------ procedura przeglądania zaznaczonych wersji AutoCAd-a i dopisywania plików (jeśli nie istnieją lub jest nowsza wersja ) ----------
        '------ jeśli użytkownik wybrał kilka wersji AutoCADa, to nowe pliki są akualizowane dla wszystki zaznaczonych CadĖw
        '---------------------------------------------------------------------------------------------------------------

        For x As SByte = 0 To UBound(glbForWhichCadDoInstall)

            '--- pobieramy numer CADa do aktualizacji ze zmiennej glbForWhichCadDoInstall:
            CadItmNum = glbForWhichCadDoInstall(x)
            ' CadItmNum indexes every per-CAD array below (plotter folder, product name,
            ' trusted-path key, user folder).
            addDebugStr(dbgForm, vbTab & "zmienna CadItmNum: " & CStr(CadItmNum))
            Dim plotDirAcLick As String
            ' Plotter files are copied only when the access check on that CAD's plotter folder
            ' returns exactly "AccessOk".
            plotDirAcLick = CStr(isPathAccessOk(glbCadPloterHddFldrArr(CadItmNum)))
            addDebugStr(dbgForm, vbTab & "dostęp do folderu PLOTTERS: " & plotDirAcLick)

            If plotDirAcLick = "AccessOk" Then

                '--- ustalanie rodzaju CADa i w związku z tym nazwy folderu z plikami PC3/PC5 dla danej wersji CADa:
                Dim filterFileExten As String
                Dim plotFldrNaz As String
                Dim copyPcxInAddSoft As String = ""

                ' The first name test that holds is taken, so the order of the branches decides
                ' which one wins.
                Select Case True
                    ' Each branch sets the plotter-config extension to filter on, the PMP source
                    ' subfolder (plotFldrNaz) and the PCx source subfolder (copyPcxInAddSoft);
                    ' names matching no test leave the extension unset.
                    Case LCase(glbCadProductNameArr(CadItmNum)).Contains("autocad") : filterFileExten = "*.pc3" : plotFldrNaz = "acad\" : copyPcxInAddSoft = "a+bcad"
                    Case LCase(glbCadProductNameArr(CadItmNum)).Contains("bricscad")
                        ' This branch has an empty PMP subfolder, so its PMP files come from the
                        ' root of the PMP Files source folder.
                        filterFileExten = "*.pc3" : plotFldrNaz = "" : copyPcxInAddSoft = "a+bcad"
                        ' Within this branch, a product name that also contains "v12" switches to
                        ' its own PCx source subfolder.
                        If LCase(glbCadProductNameArr(CadItmNum)).Contains("v12") Then copyPcxInAddSoft = "v12bcad\"
                    Case LCase(glbCadProductNameArr(CadItmNum)).Contains("zwcad") : filterFileExten = "*.pc5" : plotFldrNaz = "zwcad\" : copyPcxInAddSoft = "zwcad"
                    Case LCase(glbCadProductNameArr(CadItmNum)).Contains("gstarcad") : filterFileExten = "*.pc3" : plotFldrNaz = "gstarcad\" : copyPcxInAddSoft = "gstarcad"
                End Select


                ' All plotter file copies happen only for a package install, not for other install
                ' modes.
                If glbIsMelroLiaToInstall Then

                    '--- DODAJEMY PLIKI PCX:
                    Dim pcxFiles As String() = System.IO.Directory.GetFiles(startInstlerDir & "\AddSoft\PCx Files\" & copyPcxInAddSoft, filterFileExten, IO.SearchOption.TopDirectoryOnly)
                    ' Copies overwrite same-named files already in the CAD's plotter folder.
                    For Each sFile As String In pcxFiles
                        My.Computer.FileSystem.CopyFile(sFile, IO.Path.Combine(glbCadPloterHddFldrArr(CadItmNum), IO.Path.GetFileName(sFile)), True)
                    Next

                    '--- USTALENIE GDZIE dodawać pliki PMP:
                    If My.Computer.FileSystem.DirectoryExists(glbCadPloterHddFldrArr(CadItmNum) & "\PMP Files") Then
                        ' PMP files go into a "PMP Files" subfolder only if the CAD already has
                        ' one.
                        Dim pmpFiles As String() = System.IO.Directory.GetFiles(startInstlerDir & "\AddSoft\PMP Files\" & plotFldrNaz, "*.pmp", IO.SearchOption.TopDirectoryOnly)
                        For Each sFile As String In pmpFiles
                            My.Computer.FileSystem.CopyFile(sFile, IO.Path.Combine(glbCadPloterHddFldrArr(CadItmNum) & "\PMP Files", IO.Path.GetFileName(sFile)), True)
                        Next
                    End If

                    ' The "PMP" subfolder is checked on its own, so if both subfolders exist, each
                    ' receives a copy of the PMP files.
                    If My.Computer.FileSystem.DirectoryExists(glbCadPloterHddFldrArr(CadItmNum) & "\PMP") Then
                        Dim pmpFiles As String() = System.IO.Directory.GetFiles(startInstlerDir & "\AddSoft\PMP Files\" & plotFldrNaz, "*.pmp", IO.SearchOption.TopDirectoryOnly)
                        For Each sFile As String In pmpFiles
                            My.Computer.FileSystem.CopyFile(sFile, IO.Path.Combine(glbCadPloterHddFldrArr(CadItmNum) & "\PMP", IO.Path.GetFileName(sFile)), True)
                        Next
                    End If

                End If
            End If


            ' Registry.GetValue returns Nothing when the key is absent, so trusted paths are
            ' rewritten only for CADs whose key already exists.
            Dim trustedPaStr = CStr(My.Computer.Registry.GetValue(glbTrustedPathRegPathArr(CadItmNum), "TRUSTEDPATHS", Nothing))

            If Not trustedPaStr Is Nothing Then

                Dim PathRegOldStoc As String = ""
                Dim PathRegNewStoc As String = ""

                ' New trusted entries are the install folder and its comm folder, plus the folder
                ' and konfig subfolder of each module being installed; every entry ends with ";".
                PathRegNewStoc = glbFullInstallFldrPath & ";" & glbFullInstallFldrPath & "\comm;"
                If isWarAnToInstal Then PathRegNewStoc = PathRegNewStoc & glbFullInstallFldrPath & "\oldWarAn;" & glbFullInstallFldrPath & "\oldWarAn\konfig;"
                If isGeekOnToInstal Then PathRegNewStoc = PathRegNewStoc & glbFullInstallFldrPath & "\GekOn;" & glbFullInstallFldrPath & "\GekOn\konfig;"

                ' Splitting on ";" turns the existing list into entries; a trailing ";" gives an
                ' empty last entry.
                Dim trustedPaStrArr = trustedPaStr.Split(";"c)

                For y = 0 To UBound(trustedPaStrArr)

                    ' Under Option Compare Text, InStr ignores case, so old entries containing
                    ' either marker string in any case are dropped and replaced by the fresh
                    ' entries.
                    If InStr(trustedPaStrArr(y), "MelroLia") = 0 And InStr(trustedPaStrArr(y), "SUPPORT") = 0 Then
                        ' Prepending reverses the kept order: old "A;B;C" becomes "C;B;A;".
                        PathRegOldStoc = (trustedPaStrArr(y) & ";") & PathRegOldStoc
                    End If
                Next

                ' The user's CAD SUPPORT folder goes first; the per-CAD user folder is joined
                ' straight to "SUPPORT" with no separator added here.
                PathRegNewStoc = glbUserDirCadHddFldfArr(CadItmNum) & "SUPPORT;" & PathRegNewStoc
                ' Example: "U\SUPPORT;I;I\comm;" & ";" & "C;B;A;" gives "...comm;;C;B;A;".
                PathRegNewStoc = PathRegNewStoc & ";" & PathRegOldStoc

                ' Collapses the doubled separator from that join, giving "...comm;C;B;A;".
                PathRegNewStoc = Replace(PathRegNewStoc, ";;", ";")

                ' Written only in release builds; the HKEY_CURRENT_USER\ prefix is stripped
                ' because the root is passed separately.
                If GLBtestReleaseTrg = False Then addToRegistry2({glbTrustedPathRegPathArr(CadItmNum).Replace("HKEY_CURRENT_USER\", ""), "TRUSTEDPATHS", PathRegNewStoc}, "STRING", Microsoft.Win32.Registry.CurrentUser)
            End If


            ' Reads back the value that began as the selected-CAD count, so it grows across
            ' iterations, e.g. "2", then "2|Name1", then "2|Name1|Name2".
            Dim cadProductsNames = CStr(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\" & GLBverRegPathLst(0), GLBverRegPathLst(6), Nothing))

            ' The lower-cased substring test skips names already present, including a name
            ' contained inside a longer stored name.
            If Not LCase(cadProductsNames).Contains(LCase(glbCadProductNameArr(CadItmNum))) Then cadProductsNames = cadProductsNames & "|" & glbCadProductNameArr(CadItmNum)
            addToRegistry2({GLBverRegPathLst(0), GLBverRegPathLst(6), cadProductsNames}, "STRING", Microsoft.Win32.Registry.CurrentUser)

            '------------------------------------------------------------------------------------------------------------------------------------------------------
        Next

        '---------------  OPERACJE TYLKO DLA INSTALACJI MODUŁU "WARSZTAT ANALITYKA":
        If isWarAnToInstal And glbIsMelroLiaToInstall Then
            Dim plkNaz As String
            ' The template config file for this module is taken from the installer's folder at
            ' GLBaidCadFldrNazArr index 3.
            plkNaz = startInstlerDir & "\" & GLBaidCadFldrNazArr(3) & "\WarAn-Config.txt"

            ' When reusing config files, settings are migrated from the previous install;
            ' otherwise only the drive-letter line of the template is rewritten.
            If glbIsCnfFilesToUse Then
                '###############################################################
                '##########-- ZACHOWUJEMY POPRZEDNIE PLIKI KONFIGURACYJNE: ----
                '###############################################################

                Dim melroLiaFolderNeme = CStr(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\SOFTWARE\" & "MelroLia", GLBverRegPathLst(2), Nothing))
                ' The migration targets lie under the installer folder at index 0, not the index 3
                ' folder used for plkNaz.
                Dim CadIntAktPlkDir As String
                Dim oldWarAnCnfPlik As String

                '--- ustalamy ścieżkę dostępu do pliku konfig. WarAn_Config.txt dla skróconej wersji:
                CadIntAktPlkDir = startInstlerDir & "\" & GLBaidCadFldrNazArr(0)

                '--- ustalamy ścieżkę dostępu do pliku konfig. WarAn_Config.txt stosowany do tej pory:
                oldWarAnCnfPlik = "BRAK"
                ' The newer config file name is preferred over the older one; "BRAK" marks that
                ' neither exists, and then the settings merge is skipped.
                If My.Computer.FileSystem.FileExists(melroLiaFolderNeme & "\oldWarAn\konfig\WarAn-Config.txt") Then
                    oldWarAnCnfPlik = melroLiaFolderNeme & "\oldWarAn\konfig\WarAn-Config.txt"
                ElseIf My.Computer.FileSystem.FileExists(melroLiaFolderNeme & "\oldWarAn\konfig\WarAn.txt") Then
                    oldWarAnCnfPlik = melroLiaFolderNeme & "\oldWarAn\konfig\WarAn.txt"
                End If

                ' Merges the old settings into the installer's copy of the config file, using the
                ' variable names listed in that new file.
                If Not oldWarAnCnfPlik = "BRAK" Then setCorctCnfDataInCnfFile(melroLiaModulVer(0), oldWarAnCnfPlik, CadIntAktPlkDir & "\oldWarAn\konfig\WarAn-Config.txt", allCnfVarNames(CadIntAktPlkDir & "\oldWarAn\konfig\WarAn-Config.txt"))

                ' Each call gives the old-format name, the new-format name and the target file, in
                ' that order, as copyUserCnfFiles expects.
                copyUserCnfFiles(melroLiaFolderNeme & "\oldWarAn\konfig\bloki_SSW.txt", melroLiaFolderNeme & "\oldWarAn\konfig\WarAn-starSchemaAlterBlocks.txt", CadIntAktPlkDir & "\oldWarAn\konfig\WarAn-starSchemaAlterBlocks.txt")
                copyUserCnfFiles(melroLiaFolderNeme & "\oldWarAn\konfig\bloki_SSP.dat", melroLiaFolderNeme & "\oldWarAn\konfig\WarAn-lineSchemaAlterBlocks.txt", CadIntAktPlkDir & "\oldWarAn\konfig\WarAn-lineSchemaAlterBlocks.txt")
                copyUserCnfFiles(melroLiaFolderNeme & "\oldWarAn\konfig\Main-Typ-Opis_SSP.dat", melroLiaFolderNeme & "\oldWarAn\konfig\WarAn-typeDescrInfo.txt", CadIntAktPlkDir & "\oldWarAn\konfig\WarAn-typeDescrInfo.txt")
                copyUserCnfFiles(melroLiaFolderNeme & "\oldWarAn\konfig\WarAn-InOut-Data.dat", melroLiaFolderNeme & "\oldWarAn\konfig\WarAn-multiAdresData.txt", CadIntAktPlkDir & "\oldWarAn\konfig\WarAn-multiAdresData.txt")

            Else
                '============= jeśli NIE wykorzystuj-my plików konfiguracyjnych, to ........
                '### ZMIANA LOKALIZACJI DYSKU WIRTUALNEGO -------------------------------------------------
                Dim strFileReadArr As String() 'zmienna, do której zapisana zostanie zawartość pliku konfiguracyjnego file.txt

                ' Without config reuse, the template is read whole so one line can be replaced and
                ' the file written back.
                strFileReadArr = IO.File.ReadAllLines(plkNaz, System.Text.Encoding.UTF8)

                ' findStrInArr returns the position of the line holding the variable name, and
                ' that whole line is replaced.
                Dim strPoz As Double = findStrInArr(strFileReadArr, "WarAnCnf-DriveLetter")

                ' The setq line uses the doubled-backslash path and keeps the trailing ";_" this
                ' template expects.
                Dim plikConfZmnN As String = "(setq WarAnCnf-DriveLetter """ & glbFullCnfFldrPathDBS & """);_"
                strFileReadArr(CInt(strPoz)) = plikConfZmnN

                ' Append is False, so the template is overwritten with the patched lines.
                writeToFile(plkNaz, strFileReadArr, False, System.Text.Encoding.UTF8)
            End If

            '############################  ###########################################
            '##########-- ZACHOWUJEMY DANE MODUŁU "WarAn" W REJESTRZE: ----
            '#####################################################################
            addToRegistry2({GLBverRegPathLst(0) & "oldWarAn", GLBverRegPathLst(1), melroLiaModulVer(0)}, "STRING", Microsoft.Win32.Registry.CurrentUser)
            ' The module's version and folder go under its own key suffix, using the same
            ' beta-dependent value name as the main install folder.
            addToRegistry2({GLBverRegPathLst(0) & "oldWarAn", GLBverRegPathLst(instMainReestrFldrNo), glbFullInstallFldrPath & "\oldWarAn"}, "STRING", Microsoft.Win32.Registry.CurrentUser)
            '###############################################################################
        End If

        '----  OPERACJE TYLKO DLA INSTALACJI MODUŁU "GEEKON":
        If isGeekOnToInstal And glbIsMelroLiaToInstall Then
            Dim plkNaz As String

            ' This module's template comes from the installer folder at index 4.
            plkNaz = startInstlerDir & "\" & GLBaidCadFldrNazArr(4) & "\GekOn-Config.txt"

            '#############################################################################################################
            '##########-- POBIERAMY ZAWARTOŚĆ PLIKU: ----
            addDebugStr(dbgForm, "" & vbTab & "WEJŚCIE do: isGeekOnToInstal = True")

            ' The reuse branch merges settings from the previous install's config, found through
            ' the folder stored in the registry, into the template.
            If glbIsCnfFilesToUse Then
                '###############################################################
                '##########-- ZACHOWUJEMY POPRZEDNIE PLIKI KONFIGURACYJNE: ----
                '###############################################################
                setCorctCnfDataInCnfFile(melroLiaModulVer(1), My.Computer.Registry.GetValue("HKEY_CURRENT_USER\SOFTWARE\" & "MelroLia", GLBverRegPathLst(2), Nothing) + "\GekOn\konfig\GekOn-Config.txt", plkNaz, allCnfVarNames(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\SOFTWARE\" & "MelroLia", GLBverRegPathLst(2), Nothing) + "\GekOn\konfig\GekOn-Config.txt"))



            Else

                '============= jeśli NIE wykorzystuj-my plików konfiguracyjnych, to ........

                Dim strFileReadArr = IO.File.ReadAllLines(plkNaz, System.Text.Encoding.UTF8)  '-- UWAGA: strFileReadArr to tablica o strPozie ZERO!
                ' Dumps every template line to the debug output before patching.
                addDebugStr(dbgForm, "Zmienna strFileReadArr (odczytany CONFIG.txt): ")
                For x = 0 To UBound(strFileReadArr)
                    addDebugStr(dbgForm, vbTab & "[" & x & "]: " & strFileReadArr(x))
                Next


                '### ZMIANA LOKALIZACJI DYSKU WIRTUALNEGO -------------------------------------------------
                Dim strPoz As Double = findStrInArr(strFileReadArr, "GKNcnf>DriveLeter")
                addDebugStr(dbgForm, vbTab & vbTab & "Lokalizacja GKNcnf>DriveLeter (strPoz): " & CStr(strPoz))

                ' Unlike the other module's line, this setq has no trailing ";_".
                Dim plikConfZmnN As String = "(setq GKNcnf>DriveLeter """ & glbFullCnfFldrPathDBS & """)"
                strFileReadArr(CInt(strPoz)) = plikConfZmnN

                '### ZMIANA  SYMBOLU JĘZYKOWEGO ---------------------------------------------------------------------------------------------------------------
                addDebugStr(dbgForm, vbTab & vbTab & "przed ZAPIS do plkNaz: " & plkNaz)

                ' The same position lookup is reused for the language line.
                strPoz = findStrInArr(strFileReadArr, "GKNcnf>langId")
                addDebugStr(dbgForm, vbTab & vbTab & "Lokalizacja GKNcnf>langId (strPoz): " & CStr(strPoz))

                Dim lngArr As String()
                ' Only the part before the first "-" is kept, so "pl-PL" becomes "pl".
                lngArr = Split(glbLanguage, "-")
                plikConfZmnN = "(setq GKNcnf>langId """ & lngArr(0) & """)"
                strFileReadArr(CInt(strPoz)) = plikConfZmnN

                addDebugStr(dbgForm, vbTab & vbTab & "przed ZAPIS do plkNaz: " & plkNaz)
                ' One write stores both patched lines, overwriting the template.
                writeToFile(plkNaz, strFileReadArr, False, System.Text.Encoding.UTF8)
                addDebugStr(dbgForm, vbTab & vbTab & "ZAPISAŁ do plkNaz: " & plkNaz)
            End If

            '############################  ###########################################
            '##########-- ZACHOWUJEMY DANE MODUŁU "GekOn" W REJESTRZE: ----
            '#####################################################################
            addToRegistry2({GLBverRegPathLst(0) & "GekOn", GLBverRegPathLst(1), melroLiaModulVer(1)}, "STRING", Microsoft.Win32.Registry.CurrentUser)
            addToRegistry2({GLBverRegPathLst(0) & "GekOn", GLBverRegPathLst(instMainReestrFldrNo), glbFullInstallFldrPath & "\GekOn"}, "STRING", Microsoft.Win32.Registry.CurrentUser)
            '###############################################################################
        End If


        ' Picks where existing add-ons are taken from: the current install folder for an update,
        ' otherwise a chosen existing folder; the first true case wins, and with neither the copy
        ' below is skipped.
        Dim pplfoldInst As String = ""

        Select Case True
            Case glbIsUpdateInstall : pplfoldInst = glbFullInstallFldrPath
            Case Not GLBnewExistFldrName Is Nothing : pplfoldInst = GLBnewExistFldrName 'Jeśli wybrano która wersja ma być kopiowana
        End Select

        addDebugStr(dbgForm, "Wartość zmiennej pplfoldInst: " & pplfoldInst)


        If Not pplfoldInst = "" Then

            ' Existing qAddOns are copied into the installer's source tree, overwriting files
            ' there, before the package copy at the end of this method.
            If My.Computer.FileSystem.DirectoryExists(pplfoldInst & "\GekOn\qAddOns") Then
                My.Computer.FileSystem.CopyDirectory(pplfoldInst & "\GekOn\qAddOns", startInstlerDir & "\" & GLBaidCadFldrNazArr(0) & "\GekOn\qAddOns", True)
            End If

        End If

        ' Loops over the start-file extensions chosen earlier, one copy pair per extension.
        For wrmWersja As SByte = 0 To UBound(strtExtnsnArr)
            Dim latWersja As String = strtExtnsnArr(wrmWersja)


            ' Only with the rebound flag are the first-run start files copied over the installed
            ' ones.
            If glbIsMelroLiaToReBound Then  '------ aktualizujemy pliki startowe modułów "AutoCAD", "WarAn" oraz "GeekOn" :
                My.Computer.FileSystem.CopyFile(startInstlerDir & "\" & GLBaidCadFldrNazArr(0) & "\comm\MelroLia-FirstRun" & latWersja, glbFullInstallFldrPath & "\comm\MelroLia-FirstRun" & latWersja, True)
                My.Computer.FileSystem.CopyFile(startInstlerDir & "\" & GLBaidCadFldrNazArr(4) & "\GekOn-Instal-FirstRun" & latWersja, glbFullInstallFldrPath & "\GekOn\konfig\GekOn-Instal-FirstRun" & latWersja, True)
            End If
        Next

        ' For a package install the old folders are moved to backup (when requested) before the
        ' new files are copied.
        If glbIsMelroLiaToInstall Then
            If glbIsToMoveToBackupFldrTrg Then moveOldMelroLiaDirs()
            copyMelroLiaFiles()
        End If

        '----- USTAWIENIE NOWEJ SEKWENCJI ZAKŁADEK ------------------------
        If glbWhichModuleToInstall <> 2 Then
            tabsInit("TabAddExtApps")
            mainTabLabel.SelectTab("TabAddExtApps")
        Else
            tabsInit("TabFinish")
            mainTabLabel.SelectTab("TabFinish")
        End If

        addDebugStr(dbgForm, "-----------------------------")

    End Sub

    ''' <summary>
    ''' Takes an old-format path, a new-format path and a target file. A file under the new name
    ''' replaces the target as it is. A file found only under the old name is merged: the target's
    ''' header is kept and the whole old file appended below it. With neither file, nothing changes.
    ''' </summary>
    Private Sub copyUserCnfFiles(ByVal oldFileToSearchPath As Object, ByVal newFileToSearchPath As Object, ByVal fileToUpdateFromPath As Object)
        '--------------------------------------------------------------------------------------------------------------------------
        'powyższa funkcja kopiuje ustawienia starych plików konfiguracyjnych dla nowych wersji:

        Dim fSelecPath As String
        Dim fstStInDed As String
        Dim fstLnInFl As Double
        Dim filePahToRetriv As String()
        Dim fiStLnAr(0) As String
        Dim fileStrLines As String()
        Dim readedLineText As String
        ' "BRAK" marks that no source file was found.
        fSelecPath = "BRAK"

        '------- sprawdzamy czy istnieje zaktualizowany plik konfiguracyjny:
        If My.Computer.FileSystem.FileExists(CStr(newFileToSearchPath)) Then
            ' The new-format file wins when both exist.
            fSelecPath = CStr(newFileToSearchPath)
        ElseIf My.Computer.FileSystem.FileExists(CStr(oldFileToSearchPath)) Then
            fSelecPath = CStr(oldFileToSearchPath)
        End If

        '-- jeśli istnieje plik od starej instalacji, ale nie ma pliku nowego, to przepisujemy informacje:
        If fSelecPath = oldFileToSearchPath Then
            '-- wczytujemy wszystkie linie plików:
            filePahToRetriv = IO.File.ReadAllLines(fSelecPath, System.Text.Encoding.UTF8)
            ' The target supplies the header that is kept ahead of the old settings.
            fileStrLines = IO.File.ReadAllLines(CStr(fileToUpdateFromPath), System.Text.Encoding.UTF8)

            fstStInDed = "START"

            ' The header array starts with the target's first line in its single slot.
            fiStLnAr(0) = fileStrLines(0)
            fstLnInFl = 1

            Do Until fstStInDed = "STOP"      'określamy string jako stary plik (plusy i minusy):
                readedLineText = fileStrLines(CInt(fstLnInFl))
                If fstLnInFl > 2 And readedLineText.Contains("---------------") Then
                    fstStInDed = "STOP"
                End If
                ' The array grows by one slot per line read; ReDim Preserve keeps the earlier
                ' lines.
                ReDim Preserve fiStLnAr(UBound(fiStLnAr) + 1)
                fiStLnAr(UBound(fiStLnAr)) = readedLineText
                fstLnInFl += 1
            Loop

            ' nadpisując plik source najpierw zapisujemy skrócony+ plik spełniający wymogi NEW USTAWIEŃ:
            writeToFile(fileToUpdateFromPath, fiStLnAr, False, System.Text.Encoding.UTF8)
            ' nadpisując plik source najpierw zapisujemy wszystkie zawartości pliku OLD USTAWIEŃ:
            writeToFile(fileToUpdateFromPath, filePahToRetriv, True, System.Text.Encoding.UTF8)

        ElseIf Not fSelecPath = "BRAK" Then
            ' A new-format file needs no merge and is copied over the target as it is.
            My.Computer.FileSystem.CopyFile(fSelecPath, CStr(fileToUpdateFromPath), True)
        End If

    End Sub



    ''' <summary>
    ''' Steps back one tab in the shared tab order.
    ''' </summary>
    Private Sub btn_pdfCreator_Prev_Click(sender As Object, e As EventArgs)
        selectNewTab(glbTabOrderSelectArr, "PREV")
    End Sub
    ''' <summary>
    ''' From the extra-apps screen the finish tab is set up and shown directly, without the
    ''' tab-order array.
    ''' </summary>
    Private Sub btn_AddExtApps_Next_Click(sender As Object, e As EventArgs) Handles btn_AddExtApps_Next.Click
        tabsInit("TabFinish")
        mainTabLabel.SelectTab("TabFinish")
    End Sub

    '*** ZAKŁADKA NR 6   ********************************************'
    Private Sub btn_TabFinish_END_no_restart_Click(sender As Object, e As EventArgs) Handles btn_TabFinish_END_no_restart.Click
        ' Ends the application without any restart step.
        Application.Exit()
    End Sub


End Class
