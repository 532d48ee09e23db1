' Prepares a CAD add-on installation: it detects an earlier MelroLia install from the registry and
' its files, picks which CAD selection tab to show from the supported CADs found, probes
' PDFCreator and the GekOn paper forms, and writes the startup Lisp that loads MelroLia-FirstRun
' into each chosen CAD. The methods share the glb* arrays. setCadTabToShow fills
' glbForWhichCadDoInstall when exactly one CAD is found, and makeStrtLspFile then walks that list,
' using each entry as the same index into glbCadProductNameArr, glbUserDirCadHddFldfArr and the
' registry path arrays. makeStrtLspFile relies on delPrevInstalStrLine and writeToFile, which
' rebuild files line by line. moveOldMelroLiaDirs shifts the existing install folder contents into
' a timestamped backup folder. Option Compare Text makes string = and Like comparisons here
' case-insensitive.
Option Compare Text
Option Explicit On
Imports System.Text
Imports System.IO
Imports System.Security.Cryptography
Imports Microsoft.Win32
Imports System.IO.Compression
Imports System.Environment
Imports System.IO.Path

Partial Public Class Form2
    Inherits System.Windows.Forms.Form


    Private Sub checkIsMelroLiaModulInstalled(ByVal modulName, ByRef prevInstalInfo, ByVal modulNum, ByVal modulConfigPlkNaz)
        'prevInstalInfo(0) - czy znaleziono poprzedni MelroLia na komputerze; Int (0-nie ma 1-ktos byl)[0,n] -> n to numer modulu n (0,1,2,...)
        'prevInstalInfo(1) - czy udalo sie odnalezc folder z zainstalowanym AidCadem ; 0-nie udalo sie, 1-udalo, 2-nie bylo takiego modulu, np. QcCad nie instaluje sie WarAn)
        'prevInstalInfo(1) - sprawdzenie, czy bylo to instalowane jako ModTrade[0] czy ApActa[1]
        'prevInstalInfo(2) - uzytkownik:czy katalog aplikacji ma prawa dost
        'prevInstalInfo(3) - uzytkownik:czy katalog konfiguracyjny ma prawa dost
        'prevInstalInfo(4) - uzytkownik:zmienna glbFullInstallFldrPath
        'prevInstalInfo(5) - uzytkownik:zmienna glbFullCnfFldrPath
        'modulNum - jaki jest index modulu w tym momencie WarAn - 0, GekOn - 1
        Dim isAccessToAppDirOk As Boolean
        ' Slots 1, 2, 3 and 6 hold the registry values read below: the CurVer value, the
        ' application folder, the configuration folder and a |-separated list later checked
        ' against glbCadProductNameArr.
        Dim unInstalInfo(6) As String
        Dim inp_ver_reg_path_ix As Integer
        Dim cnf_plik_test As String

        ' A missing CurVer value under the module's key means no earlier install; the flag then
        ' stays False and every later stage is skipped.
        unInstalInfo(1) = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\SOFTWARE\MelroLia\" & modulName, "CurVer", Nothing)
        If unInstalInfo(1) IsNot Nothing Then
            inp_ver_reg_path_ix = 2
            ' A non-empty glbIsBetaInstalation switches the folder value name to entry 5 of
            ' GLBverRegPathLst instead of entry 2.
            If glbIsBetaInstalation <> "" Then inp_ver_reg_path_ix = 5
            unInstalInfo(2) = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\SOFTWARE\MelroLia", GLBverRegPathLst(inp_ver_reg_path_ix), Nothing)
            unInstalInfo(3) = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\SOFTWARE\MelroLia", GLBverRegPathLst(3), Nothing)
            unInstalInfo(6) = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\SOFTWARE\MelroLia", GLBverRegPathLst(6), Nothing)
            ' A string compared <> Nothing is also False when the string is empty, so an empty or
            ' absent entry-6 value stops the checks here.
            If unInstalInfo(6) <> Nothing Then isAccessToAppDirOk = True
        End If

        ' Each following block resets the flag and sets it again only on success, so a stage runs
        ' only when all earlier stages passed.
        If isAccessToAppDirOk Then ' sprawdz czy pliki docelowe sa na miejscu
            isAccessToAppDirOk = False
            cnf_plik_test = unInstalInfo(2) & "\" & modulName & "\konfig\" & modulConfigPlkNaz
            If My.Computer.FileSystem.FileExists(cnf_plik_test) Then 'sprawdza czy udalo sie znalezc pliki instalacyjne (QcCad np. tu sie nie da)
                isAccessToAppDirOk = True
                ' prevInstalInfo(0) grows by modulNum, so modulNum 0 leaves it unchanged, while
                ' modulNum 1 on a start value of 0 gives 1.
                prevInstalInfo(0) = prevInstalInfo(0) + modulNum * 1
                prevInstalInfo(1) = 0
            Else
                ' The folder is known from the registry but the config file is missing, so the
                ' access checks below are skipped.
                prevInstalInfo(1) = 1
            End If

        End If


        If isAccessToAppDirOk Then 'sprawdzenie czy jest dostep do folderu AppDir
            isAccessToAppDirOk = False
            ' isPathAccessOk signals success with the text "AccessOk"; any other result counts as
            ' failure.
            If isPathAccessOk(unInstalInfo(2)) = "AccessOk" Then
                isAccessToAppDirOk = True
                prevInstalInfo(2) = 0
            Else
                prevInstalInfo(2) = 1
            End If
        End If


        If isAccessToAppDirOk Then 'oknaKluczReg-Flaga-ConfigLocalization
            isAccessToAppDirOk = False
            If isPathAccessOk(unInstalInfo(3)) = "AccessOk" Then
                ' The global configuration path is taken from the registry only after that folder
                ' has passed the access check.
                glbFullCnfFldrPath = unInstalInfo(3)
                isAccessToAppDirOk = True
                prevInstalInfo(2) = 0
            Else
                prevInstalInfo(2) = 1
            End If
        End If


        If isAccessToAppDirOk Then
            ' Splitting a value such as x|A|B yields three items. The loop starts at 1, so the
            ' item before the first | is not looked up, and any later name missing from
            ' glbCadProductNameArr clears the flag.
            Dim unInstalInfoSubLst() As String = Split(unInstalInfo(6), "|")
            Dim getIx As Integer
            For i = 1 To UBound(unInstalInfoSubLst)
                getIx = findStrInArr(glbCadProductNameArr, unInstalInfoSubLst(i))
                If getIx = -1 Then isAccessToAppDirOk = False
            Next
        End If

    End Sub

    ''' <summary>
    ''' Chooses the CAD selection tab from the number of supported CADs found and appends its name
    ''' to glbTabOrderSelectArr, which may already hold earlier tab names.
    ''' </summary>
    Private Sub setCadTabToShow()
        '' glbTabOrderSelectArr() As String,  'Rozkaz pokazania okna zawierajacego kontrolki do wyboru CADa (None, One, Multi)
        '' glbUserDirCadHddFldfArr() As String, 'Sciezki katalogow instalacji CADa
        '' glbCorrCadArr() As Integer 'Lista indeksow znalezionych i obslugiwanych CADow
        '' glbForWhichCadDoInstall() As SByte 'bedzie trzezymal sciezki dostepu  do folderow cada. Wskazywac bedzie na pozycje w UserDirCadHdd
        Select Case True
            ' Nothing means no supported CAD was found; an empty array matches none of the cases
            ' and adds no tab.
            Case glbCorrCadArr Is Nothing
                glbTabOrderSelectArr = ArrConcat(glbTabOrderSelectArr, {"TabErrInfo>TabNoCAD"})
            Case glbCorrCadArr.Length = 1
                ' A single CAD is preselected: its index goes into glbForWhichCadDoInstall and
                ' acVer takes its product name.
                GalvatecExtensions.addToArr(glbForWhichCadDoInstall, {CSByte(glbCorrCadArr(0))})
                acVer = glbCadProductNameArr(glbCorrCadArr(0))
                glbTabOrderSelectArr = ArrConcat(glbTabOrderSelectArr, {"TabOneCAD"})
            Case glbCorrCadArr.Length > 1
                ' With several CADs, glbForWhichCadDoInstall is not touched here.
                glbTabOrderSelectArr = ArrConcat(glbTabOrderSelectArr, {"TabTwoCAD"})
        End Select
        addDebugStr(dbgForm, vbNewLine & "------------------ Procedura: setCadTabToShow()")
        addDebugStr(dbgForm, "zmienna glbTabOrderSelectArr: ")
        addDebugStr(dbgForm, glbTabOrderSelectArr)
        addDebugStr(dbgForm, "------------------ ")
    End Sub
    ''' <summary>
    ''' Returns a two-character code. The first character is the PDFCreator state and the second is
    ''' 1 only when all three GekOn paper forms exist; for example, version 1.7.1 with all forms
    ''' gives "31".
    ''' </summary>
    Private Function checkPdfAtoms()
        addDebugStr(dbgForm, "------------------ Sprawdzenie Komp. PDF - procedura checkPdfAtoms()")
        addDebugStr(dbgForm, "Wynik: ")
        addDebugStr(dbgForm, vbTab & "[0] - PDF nie ma(0); PDF jest(1); zła wersja PDF(2); wersja 1.7.x(3)")
        addDebugStr(dbgForm, vbTab & "[1] - papier GekOn jest(1) lub nie ma(0)")
        Dim reStr As String
        Dim retVal As Object
        retVal = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\PDFCreator\Program", "ApplicationVersion", Nothing)
        ' The Wow6432Node key is read only when the native key gives nothing, which covers a
        ' 32-bit PDFCreator registered on 64-bit Windows.
        If retVal Is Nothing Then retVal = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Wow6432Node\PDFCreator\Program", "ApplicationVersion", Nothing)
        addDebugStr(dbgForm, ">> Sprawdzenie PDFCreator")
        addDebugStr(dbgForm, "[0] REG key: HKEY_LOCAL_MACHINE\SOFTWARE\PDFCreator\Program >> ApplicationVersion")
        addDebugStr(dbgForm, "[1] REG key: HKEY_LOCAL_MACHINE\SOFTWARE\Wow6432Node\PDFCreator\Program >> ApplicationVersion")
        addDebugStr(dbgForm, "Odczytana wartość: " & retVal)
        ' The exact 1.7.3 test must stay before the Like test, because 1.7.3 also matches 1.7.*. A
        ' Nothing value does not equal 1.7.3 and reaches the next test.
        If retVal = "1.7.3" Then
            reStr = "1"
        ElseIf retVal Is Nothing Then
            reStr = "0"
        ElseIf retVal Like "1.7.*" Then
            reStr = "3"
        Else
            reStr = "2"
        End If

        'Tu mozna bedzie programowo szukac papieru GekOn 
        retVal = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SYSTEM\ControlSet001\Control\Print\Forms", "GekOn[2750 x 2750 mm]", Nothing)
        ' Each form is read only if the previous one was found, so retVal ends non-Nothing only
        ' when the 2750, 1400 and 1100 forms all exist; the first missing form leaves Nothing and
        ' stops the chain.
        If retVal IsNot Nothing Then retVal = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SYSTEM\ControlSet001\Control\Print\Forms", "GekOn[1400 x 1400 mm]", Nothing)
        If retVal IsNot Nothing Then retVal = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SYSTEM\ControlSet001\Control\Print\Forms", "GekOn[1100 x 1100 mm]", Nothing)

        If retVal IsNot Nothing Then reStr = reStr & "1" Else reStr = reStr & "0"
        addDebugStr(dbgForm, ">> Sprawdzenie Papier GekOn")
        addDebugStr(dbgForm, "[0] REG key: HKEY_LOCAL_MACHINE\SYSTEM\ControlSet001\Control\Print\Forms >> GekOn[2750 x 2750 mm]")
        addDebugStr(dbgForm, "Odczytana wartość: " & (retVal IsNot Nothing))
        addDebugStr(dbgForm, ">> Wynik funkcji checkPdfAtoms: " & reStr)
        addDebugStr(dbgForm, "------------------ ")
        checkPdfAtoms = reStr
        Return checkPdfAtoms
    End Function
    ''' <summary>
    ''' For each selected CAD, this rewrites its startup Lisp file. It keeps the lines outside the
    ''' MelroLia markers, then appends a fresh marked block that sets variables and loads
    ''' MelroLia-FirstRun.
    ''' </summary>
    Private Sub makeStrtLspFile()
        Dim cadIx As SByte
        Dim cadItmNum As SByte
        Dim docLspFile As String
        Dim docFirstRunLspFile As String
        Dim fasFasc As String
        Dim glbCadSupportExtraPath As String
        Dim strArrToWrite(1) As String

        For cadIx = 0 To UBound(glbForWhichCadDoInstall)
            ' The array is reset for each CAD so lines from the previous CAD's file do not carry
            ' over. Slot 1 stays Nothing, and writeToFile skips it because it is not a String.
            ReDim strArrToWrite(1)
            strArrToWrite(0) = ";;"
            docLspFile = ""
            docFirstRunLspFile = ""
            fasFasc = ""
            glbCadSupportExtraPath = ""
            cadItmNum = glbForWhichCadDoInstall(cadIx)
            ' docLspFile is the file cleaned of old entries, docFirstRunLspFile receives the
            ' MelroLia block, and fasFasc is the extension of MelroLia-FirstRun; only ZWCAD uses
            ' two different files. A product name matching none of the four leaves all of them
            ' empty.
            Select Case True
                Case LCase(glbCadProductNameArr(cadItmNum)).Contains("autocad")
                    docLspFile = "acaddoc.lsp"
                    docFirstRunLspFile = "acaddoc.lsp"
                    fasFasc = "fas"
                    glbCadSupportExtraPath = "SUPPORT\"
                Case LCase(glbCadProductNameArr(cadItmNum)).Contains("bricscad")
                    docLspFile = "on_doc_load.lsp"
                    docFirstRunLspFile = "on_doc_load.lsp"
                    fasFasc = "des"
                    glbCadSupportExtraPath = "SUPPORT\"
                Case LCase(glbCadProductNameArr(cadItmNum)).Contains("zwcad")
                    docLspFile = "aidcaddoc.lsp"
                    docFirstRunLspFile = "MelroLiaFirstRun.lsp"
                    fasFasc = "zel"
                    glbCadSupportExtraPath = "SUPPORT\"
                Case LCase(glbCadProductNameArr(cadItmNum)).Contains("gstarcad")
                    docLspFile = "aidcaddoc.lsp"
                    docFirstRunLspFile = "aidcaddoc.lsp"
                    fasFasc = "fas"
                    glbCadSupportExtraPath = "SUPPORT\"
            End Select

            ' Test releases load the plain .lsp source instead of the compiled file.
            If GLBtestReleaseTrg = True Then fasFasc = "lsp"

            Dim readStr As Boolean = False
            Dim strtFilePlk = glbUserDirCadHddFldfArr(cadItmNum) & glbCadSupportExtraPath & docFirstRunLspFile
            ' When the file is missing, the new content is only the ";;" line and the MelroLia
            ' block.
            If System.IO.File.Exists(strtFilePlk) Then
                Dim ln As String
                Dim LineArray() As String = System.IO.File.ReadAllLines(strtFilePlk, System.Text.Encoding.UTF8)
                For Each ln In LineArray
                    Select Case True
                        ' Marker lines are tested before the copy case, so the START and STOP
                        ' lines and everything between them are dropped and only other lines are
                        ' kept. The leading space matches the ";;; <--- [MelroLia START]" text
                        ' written below.
                        Case LCase(ln).Contains(LCase(" [MelroLia START]"))
                            readStr = True
                        Case LCase(ln).Contains(LCase(" [MelroLia STOP]"))
                            readStr = False
                        Case Not readStr ' Tylko jak readStr jest false
                            ReDim Preserve strArrToWrite(UBound(strArrToWrite) + 1)
                            strArrToWrite(UBound(strArrToWrite)) = ln
                    End Select
                Next
            End If
            ReDim Preserve strArrToWrite(UBound(strArrToWrite) + 1)
            strArrToWrite(UBound(strArrToWrite)) = ";;; <--- [MelroLia START]"

            If GLBtestReleaseTrg = True Then
                ReDim Preserve strArrToWrite(UBound(strArrToWrite) + 1)
                strArrToWrite(UBound(strArrToWrite)) = "(setq #isTestSetupTrg T)"
            End If

            ' Backslashes are doubled because Lisp string literals treat \ as an escape, so
            ' Software\A becomes Software\\A.
            Dim inpStr As String = Replace(glbCadFldrRegKeyArr(cadItmNum), "\", "\\",,, vbTextCompare)
            ReDim Preserve strArrToWrite(UBound(strArrToWrite) + 1)
            strArrToWrite(UBound(strArrToWrite)) = "(setq #cadRoamFldrRegKey " & Chr(34) & inpStr & Chr(34) & ")"

            'Podczas instalacji MelroLia dopisze ten lsp do Support zwCad
            ReDim Preserve strArrToWrite(UBound(strArrToWrite) + 1)
            strArrToWrite(UBound(strArrToWrite)) = "(setq #docLspFile " & Chr(34) & docLspFile & Chr(34) & ")"
            ReDim Preserve strArrToWrite(UBound(strArrToWrite) + 1)
            strArrToWrite(UBound(strArrToWrite)) = "(setq #docFirstRunLspFile " & Chr(34) & docFirstRunLspFile & Chr(34) & ")"

            ReDim Preserve strArrToWrite(UBound(strArrToWrite) + 1)
            Dim langSpltArr() As String = Split(glbLanguage, "-")
            ' Only the part before the first dash is kept, so pl-PL gives pl.
            strArrToWrite(UBound(strArrToWrite)) = "(setq #langId " & Chr(34) & langSpltArr(0) & Chr(34) & ")"
            inpStr = Replace(glbFullInstallFldrPath, "\", "\\",,, vbTextCompare)
            ' After doubling, a place that already had two backslashes holds four, and collapsing
            ' brings it back to one escaped separator: D:\Apps\\Melro becomes D:\\Apps\\\\Melro
            ' and then D:\\Apps\\Melro.
            inpStr = Replace(inpStr, "\\\\", "\\",,, vbTextCompare)
            ReDim Preserve strArrToWrite(UBound(strArrToWrite) + 1)
            strArrToWrite(UBound(strArrToWrite)) = "(setq #acdpCnfMainPath " & Chr(34) & inpStr & Chr(34) & ")"

            Select Case True
                ' The list order is GekOn, then oldWarAn; when neither module is chosen, no
                ' #acdpModuleNameLst line is written.
                Case isWarAnToInstal And isGeekOnToInstal
                    ReDim Preserve strArrToWrite(UBound(strArrToWrite) + 1)
                    strArrToWrite(UBound(strArrToWrite)) = "(setq #acdpModuleNameLst '(" & Chr(34) & "GekOn" & Chr(34) & " " & Chr(34) & "oldWarAn" & Chr(34) & "))"
                Case isWarAnToInstal And Not isGeekOnToInstal
                    ReDim Preserve strArrToWrite(UBound(strArrToWrite) + 1)
                    strArrToWrite(UBound(strArrToWrite)) = "(setq #acdpModuleNameLst '(" & Chr(34) & "oldWarAn" & Chr(34) & "))"
                Case Not isWarAnToInstal And isGeekOnToInstal
                    ReDim Preserve strArrToWrite(UBound(strArrToWrite) + 1)
                    strArrToWrite(UBound(strArrToWrite)) = "(setq #acdpModuleNameLst '(" & Chr(34) & "GekOn" & Chr(34) & "))"
            End Select

            Dim melroLiaFirstRunPath As String = glbFullInstallFldrPath & "\comm\MelroLia-FirstRun." & fasFasc
            inpStr = Replace(melroLiaFirstRunPath, "\", "\\",,, vbTextCompare)

            ReDim Preserve strArrToWrite(UBound(strArrToWrite) + 1)
            ' The loaded MelroLia-FirstRun file has to define ACD>InstalFirstRun, which is called
            ' on the next line; (princ) keeps the load from echoing a return value.
            strArrToWrite(UBound(strArrToWrite)) = "(load " & Chr(34) & inpStr & Chr(34) & ")"
            ReDim Preserve strArrToWrite(UBound(strArrToWrite) + 1)
            strArrToWrite(UBound(strArrToWrite)) = "(ACD>InstalFirstRun)"
            ReDim Preserve strArrToWrite(UBound(strArrToWrite) + 1)
            strArrToWrite(UBound(strArrToWrite)) = "(princ)"
            ReDim Preserve strArrToWrite(UBound(strArrToWrite) + 1)
            strArrToWrite(UBound(strArrToWrite)) = ";;; ---> [MelroLia STOP]"
            ' The cleanup always targets SUPPORT\ and docLspFile. For ZWCAD this cleans
            ' aidcaddoc.lsp while the block goes to MelroLiaFirstRun.lsp; for the other CADs it is
            ' the same file, which the next line overwrites with the lines gathered above.
            delPrevInstalStrLine(glbUserDirCadHddFldfArr(cadItmNum) & "SUPPORT\" & docLspFile)
            ' The file is overwritten with ASCII encoding, so non-ASCII characters in kept lines
            ' or paths are written as ?.
            writeToFile(glbUserDirCadHddFldfArr(cadItmNum) & glbCadSupportExtraPath & docFirstRunLspFile, strArrToWrite, False, System.Text.Encoding.ASCII)
            ' In a test release, the file just written is deleted again.
            If GLBtestReleaseTrg = True Then My.Computer.FileSystem.DeleteFile(glbUserDirCadHddFldfArr(cadItmNum) & glbCadSupportExtraPath & docFirstRunLspFile)

            If LCase(glbCadProductNameArr(cadItmNum)).Contains("zwcad") Then 'Dla ZcCada usun wczesniejsze wpisy z App Loadera
                Dim apLoadFilePlk As String
                Dim readLn As String
                Dim apLoadFileData() As String
                Dim NewLoadData() As String
                ReDim NewLoadData(0)
                ' GetDirectoryName on the CAD folder plus SUPPORT gives the folder above SUPPORT:
                ' C:\Prof\ plus SUPPORT gives C:\Prof\SUPPORT, which yields C:\Prof, where
                ' AppAutoLoad.app is placed.
                apLoadFilePlk = System.IO.Path.GetDirectoryName(glbUserDirCadHddFldfArr(cadItmNum) & glbCadSupportExtraPath.Trim("\"))
                apLoadFilePlk = apLoadFilePlk.Trim("\") & "\AppAutoLoad.app"
                ' The new entry goes first and uses forward slashes. Any old line naming either
                ' startup file is dropped, so reinstalling does not leave duplicates.
                NewLoadData(0) = Replace(glbUserDirCadHddFldfArr(cadItmNum) & glbCadSupportExtraPath & docFirstRunLspFile, "\", "/",,, vbTextCompare)
                If System.IO.File.Exists(apLoadFilePlk) Then    'testowanie czy cos juz wczesniej w tym pliku bylo.
                    apLoadFileData = System.IO.File.ReadAllLines(apLoadFilePlk, System.Text.Encoding.UTF8)
                    For Each readLn In apLoadFileData ' kasowanie linii z poprzedniej instalacji AidCadem
                        If (Not LCase(readLn).Contains(LCase(docFirstRunLspFile)) And Not LCase(readLn).Contains(LCase(docLspFile))) Then
                            ReDim Preserve NewLoadData(UBound(NewLoadData) + 1)
                            NewLoadData(UBound(NewLoadData)) = readLn
                        End If

                    Next
                End If
                ' The file is written even when it did not exist before, and then holds only the
                ' new entry.
                writeToFile(apLoadFilePlk, NewLoadData, False, System.Text.Encoding.ASCII)
            End If

            If LCase(glbCadProductNameArr(cadItmNum)).Contains("gstarcad") Then 'Dla GsCada wybij wpis do rejestru
                Dim rfInpStr As String
                Dim rfNumOfStartups As Integer
                ' The profile path is made relative to HKEY_CURRENT_USER because
                ' Registry.CurrentUser is used below.
                rfInpStr = glbCadCurProfileRegPathArr(cadItmNum).Replace("HKEY_CURRENT_USER\", "") & "\Dialogs\Appload\Startup"
                If Registry.CurrentUser.OpenSubKey(rfInpStr, True) Is Nothing Then
                    Registry.CurrentUser.CreateSubKey(rfInpStr)
                    ' A newly created key starts counting at 0; an existing key without NumStartup
                    ' also gives 0 through the default value.
                    rfNumOfStartups = 0
                Else
                    rfNumOfStartups = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\" & rfInpStr, "NumStartup", 0)
                End If
                strtFilePlk = glbUserDirCadHddFldfArr(cadItmNum) & glbCadSupportExtraPath.Trim("\") & "\" & docFirstRunLspFile
                ' Entries are numbered from 0: with NumStartup 2, the file is stored as value
                ' 2Startup and NumStartup becomes 3. Each call adds a new entry without looking at
                ' older ones.
                Me.addToRegistry2({rfInpStr, rfNumOfStartups & "Startup", strtFilePlk}, "STRING", Microsoft.Win32.Registry.CurrentUser)
                Me.addToRegistry2({rfInpStr, "NumStartup", rfNumOfStartups + 1}, "DWORD", Microsoft.Win32.Registry.CurrentUser)
            End If
            addDebugStr(dbgForm, vbNewLine & "----------- Procedura     makeStrtLspFile")
            addDebugStr(dbgForm, "cadItmNum [0, 1, 2, 3, ...]: " & cadItmNum)
            addDebugStr(dbgForm, "cadProductName : " & glbCadProductNameArr(glbForWhichCadDoInstall(cadIx)))
            addDebugStr(dbgForm, "rozszerzenie: " & fasFasc)
            addDebugStr(dbgForm, "scieżka do " & docLspFile & ": ")
            addDebugStr(dbgForm, vbTab & glbUserDirCadHddFldfArr(cadItmNum) & glbCadSupportExtraPath & docLspFile)
            addDebugStr(dbgForm, "-----------------------------")
        Next
    End Sub
    ''' <summary>
    ''' Rewrites the given Lisp file as UTF-8, leaving out the MelroLia block and every other line
    ''' that mentions GekOn or WarAn; a missing file is left alone.
    ''' </summary>
    Private Sub delPrevInstalStrLine(docLspFilePath)
        Dim i As Double
        Dim isCorrLnFnd As Boolean
        Dim inpFileLinese() As String
        Dim currLine As String
        ' The array starts with one empty string, so the rewritten file begins with a blank line.
        Dim itmToWrite() As String = {""}
        If My.Computer.FileSystem.FileExists(docLspFilePath) Then inpFileLinese = System.IO.File.ReadAllLines(docLspFilePath, System.Text.Encoding.UTF8)
        If inpFileLinese IsNot Nothing Then
            For i = 0 To UBound(inpFileLinese)
                currLine = inpFileLinese(i)
                ' START sets the flag before the copy test and STOP clears it after, so both
                ' marker lines are dropped along with everything between them. A START without a
                ' matching STOP drops the rest of the file.
                If InStr(currLine, "[MelroLia START]", vbTextCompare) <> 0 Then isCorrLnFnd = True
                If Not (isCorrLnFnd) And InStr(currLine, "GekOn", vbTextCompare) = 0 And InStr(currLine, "WarAn", vbTextCompare) = 0 Then
                    ReDim Preserve itmToWrite(UBound(itmToWrite) + 1)
                    itmToWrite(UBound(itmToWrite)) = currLine
                End If
                If InStr(currLine, "[MelroLia STOP]", vbTextCompare) <> 0 Then isCorrLnFnd = False
            Next
            writeToFile(docLspFilePath, itmToWrite, False, System.Text.Encoding.UTF8)
        End If
    End Sub
    ''' <summary>
    ''' Writes each String item as one line ending in vbNewLine, appending item by item. With
    ''' isToAppend False, the old file is deleted first, so the result holds only the array's lines.
    ''' Non-String items, such as Nothing slots left by ReDim, are skipped.
    ''' </summary>
    Private Sub writeToFile(plkToWriteInto, strArrToWrite, isToAppend, encoding)
        If isToAppend = False And My.Computer.FileSystem.FileExists(plkToWriteInto) Then My.Computer.FileSystem.DeleteFile(plkToWriteInto)
        For i As Double = 0 To UBound(strArrToWrite)
            If TypeOf strArrToWrite(i) Is String Then
                My.Computer.FileSystem.WriteAllText(plkToWriteInto, strArrToWrite(i) & vbNewLine, True, encoding)
            End If
        Next

    End Sub
    Private Sub moveOldMelroLiaDirs()
        '' Idea jest taka: 
        '' 1. stworzyc podkatalog "backup" w tym samy gdzie znajduje sie folder e:ApAC_1.5/aidcaddoc i aidcadcfg 
        '' 2. stworzyc folder w nim np. folder o dacie i tam wrzucic dotychczasowe foldery 
        addDebugStr(dbgForm, vbNewLine & "------------------ Procedura moveOldMelroLiaDirs")
        addDebugStr(dbgForm, "Zmienna acVer: " & acVer)
        Dim todaystr As String
        ' The time uses dots instead of colons because colons are not allowed in Windows folder
        ' names.
        todaystr = Now.ToString("yyyy-MM-dd HH.mm")
        ' getFldrName receives the backup folder and the timestamp, and its result becomes the
        ' name of the target folder.
        todaystr = getFldrName(glbFullInstallFldrPath & "\backup\", todaystr)
        ' Moves the install folder contents into backup\<name>; the list passes the backup and
        ' aidcadout folder names to moveAllFldrContnts.
        Me.moveAllFldrContnts(glbFullInstallFldrPath, glbFullInstallFldrPath & "\backup\" & todaystr, {"backup", "aidcadout"})

        addDebugStr(dbgForm, "-----------------------------")
    End Sub
End Class
