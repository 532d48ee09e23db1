' Runs the installer wizard's tab flow: the action-choice Next handler copies radio-button choices
' into shared global flags, trims the tab-order array back to "TabChoseAction" and appends the
' tabs for the chosen path, then selectNewTab moves one step along that array, calling tabsInit
' before selecting the page. ArrConcat, cutEndOfArr and delFromArr rebuild these string arrays as
' new copies. Language handlers set the thread cultures and glbLanguage, then call tabsInit again
' so the page is redrawn in that culture. Config helpers read "(setq" variable names and copy
' variable lines between config files, with version marker lines deciding when to copy. Option
' Compare Text makes every =, Like and Select comparison in this file case-insensitive.
Option Compare Text

Imports System.IO
Imports System.Text.RegularExpressions
Imports System.Threading
Imports System.Globalization
Imports System.Collections.ObjectModel

Partial Public Class Form2
    Inherits Form

    ''' <summary>
    ''' Reads the action choice into globals, rebuilds the rest of the tab order, logs it when
    ''' debugging is on, and advances one tab.
    ''' </summary>
    Private Sub btn_ChoseAction_Next_Click(sender As Object, e As EventArgs) Handles btn_ChoseAction_Next.Click
        ' A disabled radio button counts as unchecked even if its Checked state is still set, so
        ' an unavailable option cannot pick a path.
        Dim isCleanInstl As Boolean = If(rb_cleanInstal_choseAction.Enabled, rb_cleanInstal_choseAction.Checked, False)

        glbIsUpdateInstall = If(rb_updateMelroLia_choseAction.Enabled, rb_updateMelroLia_choseAction.Checked, False)
        glbIsCnfFilesToUse = cb_saveCnfFile_choseAction.Checked
        glbIsMelroLiaToInstall = rb_instlMelroLia_ChoseAction.Checked
        glbIsMelroLiaToReBound = rb_bindToCad_ChoseAction.Checked

        ' Keeping everything up to and including "TabChoseAction" drops tabs appended by an
        ' earlier pass, so going Back and pressing Next again rebuilds the tail instead of
        ' appending a second copy.
        glbTabOrderSelectArr = cutEndOfArr(glbTabOrderSelectArr, "TabChoseAction")

        '==== Gdy nie wybrano żadnej opcji excecute
        If glbIsMelroLiaToInstall = False And glbIsMelroLiaToReBound = False Then
            ' With neither install nor rebind chosen, the next tab after the action tab is the
            ' finish page.
            glbTabOrderSelectArr = ArrConcat(glbTabOrderSelectArr, {"TabFinish"})
        End If
        '---------------------------------------------------------------------------------

        '==== dodaje TABy z wyborem CADów do wyboru oraz wybór typu instalacji wersji
        If glbPrevInstalInfo(0) = 0 And glbIsMelroLiaToInstall = True Then
            ' This block runs only when glbPrevInstalInfo(0) is 0 and installation was chosen.
            setCadTabToShow()

            ' Select Case True takes the first Case whose condition holds; module value 3 adds
            ' "TabChoosePack" and reuses the module 1 install page, and any other value appends
            ' nothing.
            Select Case True
                Case glbWhichModuleToInstall = 1
                    ' An entry "A>B" makes selectNewTab select tab page A but initialise it as B,
                    ' so several install variants share the one "TabInstall" page.
                    glbTabOrderSelectArr = ArrConcat(glbTabOrderSelectArr, {"TabSetFldr", "TabSetCnfData", "TabConfirm", "TabInstall>TabInstall_GeekOn"})
                Case glbWhichModuleToInstall = 2
                    glbTabOrderSelectArr = ArrConcat(glbTabOrderSelectArr, {"TabSetFldr", "TabSetCnfData", "TabConfirm", "TabInstall>TabInstall_WarAn"})
                Case glbWhichModuleToInstall = 3
                    glbTabOrderSelectArr = ArrConcat(glbTabOrderSelectArr, {"TabSetFldr", "TabChoosePack", "TabSetCnfData", "TabConfirm", "TabInstall>TabInstall_GeekOn"})
            End Select

            glbIsMelroLiaToInstall = True
        End If
        '---------------------------------------------------------------------------------

        '==== dodaje TABy z wyborem CADów do wyboru oraz wybór typu instalacji wersji
        If isCleanInstl Or glbIsMelroLiaToReBound Then
            ' Clean install and rebind append the same sequence as the block above.
            setCadTabToShow()

            Select Case True
                Case glbWhichModuleToInstall = 1
                    glbTabOrderSelectArr = ArrConcat(glbTabOrderSelectArr, {"TabSetFldr", "TabSetCnfData", "TabConfirm", "TabInstall>TabInstall_GeekOn"})
                Case glbWhichModuleToInstall = 2
                    glbTabOrderSelectArr = ArrConcat(glbTabOrderSelectArr, {"TabSetFldr", "TabSetCnfData", "TabConfirm", "TabInstall>TabInstall_WarAn"})
                Case glbWhichModuleToInstall = 3
                    glbTabOrderSelectArr = ArrConcat(glbTabOrderSelectArr, {"TabSetFldr", "TabChoosePack", "TabSetCnfData", "TabConfirm", "TabInstall>TabInstall_GeekOn"})
            End Select
        End If

        '========== Sprawdza folder z bieżącą wersją i czy w ogóle jakiś jest
        If glbIsUpdateInstall = True Then

            glbIsToMoveToBackupFldrTrg = True   'informuje żeby przy kopiowaniu zerować usuwać plik z katalogu instalacji

            ' The update path appends no folder or config tabs, so error info stored by those
            ' steps is cleared here.
            setFldrErrInfo = Nothing
            GLBsetCnfFldrErrInfo = Nothing

            'ustawianie flag modułów do instalacji
            Select Case True
                ' Previous-install code 1 sets isWarAnToInstal, 2 sets isGeekOnToInstal, 3 sets
                ' both; any other code sets neither.
                Case glbPrevInstalInfo(0) = 1
                    isWarAnToInstal = True
                Case glbPrevInstalInfo(0) = 2
                    isGeekOnToInstal = True
                Case glbPrevInstalInfo(0) = 3
                    isWarAnToInstal = True
                    isGeekOnToInstal = True
            End Select

            ' The install path is read from the registry value named at index 2 of
            ' GLBverRegPathLst, or index 5 when glbIsBetaInstalation is non-empty.
            Dim iUpdtMdl As Integer = 2    'określa, z której wartości rejestru brać ścieżkę instalacji
            'jeżeli jest to wersja BETA
            If glbIsBetaInstalation <> "" Then iUpdtMdl = 5

            glbFullInstallFldrPath = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\SOFTWARE\MelroLia", GLBverRegPathLst(iUpdtMdl), Nothing)
            ' String.Replace is ordinal and case-sensitive whatever Option Compare says, so only
            ' that exact lowercase spelling is recapitalised.
            glbFullInstallFldrPath = glbFullInstallFldrPath.Replace("melrolia pack", "MelroLia Pack")

            ' The value named at index 6 is split on "|", and the loop starts at 1, so element 0
            ' is skipped; for "|A|B" the parts are {"", "A", "B"} and only A and B are looked up.
            Dim vCadVer() As String = Split(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\SOFTWARE\MelroLia", GLBverRegPathLst(6), Nothing), "|")
            Dim iFCadNr As Integer
            acVer = ""

            For l = 1 To UBound(vCadVer)    'szuka numeru wersji CADA
                ' Each name found in glbCadProductNameArr adds its index, as SByte, to
                ' glbForWhichCadDoInstall and appends the name plus ";" to acVer; unknown names
                ' are ignored.
                iFCadNr = findStrInArr(glbCadProductNameArr, vCadVer(l))
                If iFCadNr <> -1 Then
                    addToArr(glbForWhichCadDoInstall, {CSByte(iFCadNr)})
                    acVer = acVer & glbCadProductNameArr(iFCadNr) & ";"
                End If
            Next
            ' Drops the trailing separator, e.g. "A;B;" becomes "A;B".
            acVer = acVer.Trim(";")

            If glbCadProductNameArr Is Nothing Then glbTabOrderSelectArr = ArrConcat(glbTabOrderSelectArr, {"TabErrInfo>TabNoCAD"})

            ' An update goes straight to confirm and install; module 3 uses the module 1 install
            ' page here too.
            Select Case True
                Case glbWhichModuleToInstall = 1    'geek-On
                    glbTabOrderSelectArr = ArrConcat(glbTabOrderSelectArr, {"TabConfirm", "TabInstall>TabInstall_GeekOn"})
                Case glbWhichModuleToInstall = 2    'Wår-an
                    glbTabOrderSelectArr = ArrConcat(glbTabOrderSelectArr, {"TabConfirm", "TabInstall>TabInstall_WarAn"})
                Case glbWhichModuleToInstall = 3
                    glbTabOrderSelectArr = ArrConcat(glbTabOrderSelectArr, {"TabConfirm", "TabInstall>TabInstall_GeekOn"})
            End Select

        End If
        '-------------------------------------


        addDebugStr(dbgForm, vbCrLf & "--------- Procedura       btn_ChoseAction_Next_Click")
        addDebugStr(dbgForm, "Zmienna acVer: " & acVer)
        addDebugStr(dbgForm, "Zmienna glbIsMelroLiaToInstall: " & glbIsMelroLiaToInstall)
        addDebugStr(dbgForm, "Zmienna glbFullInstallFldrPath: " & glbFullInstallFldrPath)
        addDebugStr(dbgForm, "Zmienna glbTabOrderSelectArr - kolejność wyswitlania TABów: ")


        For i = 0 To UBound(glbTabOrderSelectArr)
            addDebugStr(dbgForm, vbTab & "[" & i & "]: " & glbTabOrderSelectArr(i))
        Next
        addDebugStr(dbgForm, "-----------------------------")


        ' selectNewTab looks up the current tab in the rebuilt order and selects the entry after
        ' it.
        selectNewTab(glbTabOrderSelectArr, "NEXT")

    End Sub

    '====================================================================
    ''' <summary> Procedura wyłącza obecny TAB a włącza kolejny względem glbTabLst
    ''' </summary>
    '''<param name="glbTabLst"> Lista nazw tabulatorów w kolejności wyświetlania (element może mieć postać NazwaTaba>NazwaDoInicjacji)
    ''' </param>
    '''<param name="direction"> NEXT - następny TAB, każda inna wartość - poprzedni TAB</param>
    Private Sub selectNewTab(glbTabLst, direction)
        ' Callers elsewhere treat -1 from findStrInArr as not found, so a current tab missing from
        ' the list gives -1 and NEXT then selects element 0.
        Dim currentElem As String = mainTabLabel.SelectedTab.Name
        Dim iCurrentSelTabNr As Integer = findStrInArr(glbTabLst, currentElem)

        'szuka numerku TABa który ma być wyświetlony
        Dim iTabToSelNr As Integer
        ' Because of Option Compare Text, "next" in any case moves forward; every other value
        ' moves back one.
        iTabToSelNr = If(direction = "NEXT", iCurrentSelTabNr + 1, iCurrentSelTabNr - 1)
        '=================================================

        'znajduje faktyczną nazwę tabulatora
        Dim tabToSelStr As String
        Dim tabToSelStr2 As String
        tabToSelStr2 = glbTabLst(iTabToSelNr)

        tabToSelStr = tabToSelStr2

        ' For "TabInstall>TabInstall_GeekOn" the page selected is "TabInstall" and tabsInit
        ' receives "TabInstall_GeekOn"; without ">" both names are the same.
        If tabToSelStr2.Contains(">") = True Then
            Dim daneTab() As String = Split(tabToSelStr2, ">")
            tabToSelStr2 = daneTab(0)
            tabToSelStr = daneTab(1)
        End If

        tabsInit(tabToSelStr)                               'inicjuje wszystkie elementy TAB-a który ma być wyswietlany
        ' tabsInit runs first so the page's controls are ready before it is shown;
        ' SelectTab(String) is called late-bound through CallByName.
        CallByName(mainTabLabel, "SelectTab", CallType.Method, tabToSelStr2)
    End Sub

    ''' <summary>
    ''' Returns a new String array holding the mainArr items not found in the removal list, in their
    ''' original order; a single value is wrapped in a one-item array, every copy of a matching item
    ''' is dropped, and if nothing remains the result is an empty array. Example: {"A","B","C"}
    ''' minus "B" gives {"A","C"}.
    ''' </summary>
    Private Function delFromArr(mainArr, itmToRemoveArr)

        Dim itmToRemoveArr2() As String, iDelInx As Integer
        'jeżeli w itmToRemoveArr nie było wartości w RAZ
        If Not IsArray(itmToRemoveArr) Then
            itmToRemoveArr2 = {CStr(itmToRemoveArr)}
        Else
            itmToRemoveArr2 = itmToRemoveArr
        End If

        Dim finArr(-1) As String
        'sprawdza co ma usunąć
        For i = 0 To UBound(mainArr)
            iDelInx = findStrInArr(itmToRemoveArr2, mainArr(i))
            'jeżeli nie stwierdzi, że ma usunąć to ją dodaje do tymczasowej tablicy
            If iDelInx = -1 Then
                ReDim Preserve finArr(UBound(finArr) + 1)
                finArr(UBound(finArr)) = mainArr(i)
            End If
        Next
        'przypisuje do pierwotnej zmiennej
        delFromArr = finArr
    End Function

    ''' <summary>
    ''' Builds a new String array sized to both lengths and copies arr1 then arr2 after it, e.g.
    ''' lengths 2 and 3 fill indices 0 to 4; neither input is modified.
    ''' </summary>
    Private Function ArrConcat(arr1, arr2)
        Dim ArrSum(arr1.Length + arr2.Length - 1) As String
        arr1.CopyTo(ArrSum, 0)
        arr2.CopyTo(ArrSum, arr1.Length)
        ArrConcat = ArrSum
    End Function

    ''' <summary> Funkcja usuwa wszystko to co znajduje się po elemencie przekazanym w valToSearch. Sam element pozostaje.
    ''' </summary>
    ''' <param name="arrToCut"> główne array z danymi
    ''' </param>
    ''' <param name="valToSearch"> element na podstawie którego jest ucinane main Array
    ''' </param>
    Private Function cutEndOfArr(arrToCut, valToSearch)
        ' The new array runs from index 0 through the first match, e.g.
        ' {"Intro","TabChoseAction","TabSetFldr"} cut at "TabChoseAction" gives the first two; a
        ' -1 result makes Dim newArr(-1), an empty array.
        Dim iLastInx As Integer = findStrInArr(arrToCut, valToSearch)
        Dim newArr(iLastInx) As String
        For i = 0 To iLastInx
            newArr(i) = arrToCut(i)
        Next
        cutEndOfArr = newArr
    End Function

    Private Sub moveObj(objToMove, vector)
        ' Shifts the control by vector(0) pixels on X and vector(1) on Y; both arguments are
        ' late-bound.
        objToMove.Location = New Point(objToMove.Location.X + vector(0), objToMove.Location.Y + vector(1))
    End Sub

    ''' <summary> Procedura prosta do wyświetlania testów, wyświetla w OutputForm komunikat
    ''' </summary>
    ''' <param name="dgbFrm">Form w któym jest wyświetlane info
    ''' </param>
    ''' <param name="strToAdd">Zmienna lub tekst jaki ma być wyświetlony. Argument można także podać tablicę która po której zostanie iterowane wyświetlając każdy element
    ''' </param>
    Sub addDebugStr(ByRef dgbFrm As Form1, strToAdd As Object)

        ' Output is produced only when the debug flag is set and a Form1 is open, and it is
        ' written to the shared dbgForm; an array is expanded to one indexed line per element.
        If glbShowDebugFrmTrg = True And Application.OpenForms.OfType(Of Form1)().Any() Then
            Dim pom0 As String = ""
            If TypeOf (strToAdd) Is Array Then
                For i = 0 To UBound(strToAdd)
                    pom0 = pom0 & vbTab & "[" & i & "]: " & objToStrConverter(strToAdd(i)) & vbCrLf
                Next
            Else
                pom0 = objToStrConverter(strToAdd)
            End If

            dbgForm.rtb_Debug.AppendText(vbCrLf & pom0)
            dbgForm.Focus()
        End If

    End Sub

    ''' <summary>
    ''' CStr(Nothing) gives an empty string, so Nothing is tested first and shows as "NOTHING",
    ''' while a real empty string shows as "PUSTY STR".
    ''' </summary>
    Public Function objToStrConverter(objVal) As String
        objToStrConverter = CStr(objVal)
        Select Case True
            Case objVal Is Nothing
                objToStrConverter = "NOTHING"
            Case CStr(objVal) = ""
                objToStrConverter = "PUSTY STR"
        End Select

    End Function

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' Each tick moves the progress bar forward by one step.
        ProgressBar1.Increment(1)
    End Sub

    Private Sub btn_addExtApps_ChoseAction_Click(sender As Object, e As EventArgs) Handles btn_addExtApps_ChoseAction.Click
        ' Searches every file under startInstlerDir, subfolders included, for the external
        ' components installer.
        Dim instlerDirFiles As ReadOnlyCollection(Of String) = My.Computer.FileSystem.GetFiles(startInstlerDir, FileIO.SearchOption.SearchAllSubDirectories)
        Dim numPos As Integer = findStrInArr(instlerDirFiles, "MelroLia-extApps-Installer.exe")
        Dim procErr As String = "ok"

        If numPos <> -1 Then
            Dim startInstalerMelroLiaTool As Process
            ' A non-administrator only gets a warning; the installer is still started, with
            ' glbLanguage as its argument.
            If My.User.IsInRole(ApplicationServices.BuiltInRole.Administrator) = False Then MsgBox(My.Resources.Statements.String84, MsgBoxStyle.Critical, My.Resources.Statements.String98)
            Try
                startInstalerMelroLiaTool = Process.Start(instlerDirFiles(numPos), glbLanguage)
            Catch ex As Exception
                procErr = ex.Message
            End Try

            If procErr = "ok" Then
                ' WaitForExit blocks this form's UI thread until the started installer closes.
                startInstalerMelroLiaTool.WaitForExit()
            Else
                MsgBox(procErr, MsgBoxStyle.Critical, My.Resources.Statements.String83)
            End If
        Else
            MsgBox(My.Resources.Statements.String78, MsgBoxStyle.Critical, My.Resources.Statements.String83)
        End If


    End Sub

    Private Sub btn_addExtApps_AddExtApps_Click(sender As Object, e As EventArgs) Handles btn_addExtApps_AddExtApps.Click
        ' The flag stays set, so the external components step runs at most once; later clicks do
        ' nothing.
        If glbAddExtCompntsClicked Then Exit Sub

        glbAddExtCompntsClicked = True
        btn_addExtApps_ChoseAction_Click(sender, e)
        tabsInit("TabFinish")
        mainTabLabel.SelectTab("TabFinish")

    End Sub

    Private Sub changeLangInTab(ByVal sender As Object, ByVal e As EventArgs)
        ' The sender's Name is split on "|": element 1 is the tab to re-initialise and element 2
        ' the culture, e.g. "x|Tab_0_Intro|pl-PL"; a name with fewer parts throws, and an unknown
        ' culture throws CultureNotFoundException.
        Dim LKpom() As String = Split(CStr(sender.name), "|")

        glbLanguage = LKpom(2)
        ' Both cultures are set so resource lookup and number or date formatting follow the chosen
        ' language.
        Thread.CurrentThread.CurrentUICulture = New CultureInfo(glbLanguage)
        Thread.CurrentThread.CurrentCulture = New CultureInfo(glbLanguage)
        tabsInit(LKpom(1))
    End Sub

    Private Sub hidEnableTestView()
        ' Only when Ctrl and Shift are held during the click does this open the debug Form1, set
        ' the test flags and resize Panel1 by the glbDX and glbDY factors.
        If My.Computer.Keyboard.CtrlKeyDown And My.Computer.Keyboard.ShiftKeyDown Then
            glbShowDebugFrmTrg = True
            dbgForm = New Form1()
            dbgForm.Show()
            dbgForm.StartPosition = FormStartPosition.Manual
            GLBtestReleaseTrg = True
            Panel1.Size = New Size(24 * glbDX, 26 * glbDY)
        End If
    End Sub

    Private Sub lblTabInstVer_Click(sender As Object, e As EventArgs)
        hidEnableTestView()
    End Sub

    Private Sub lnkWwwGekon_Click(sender As Object, e As EventArgs)
        ' The link label's own text is passed to the shell, which opens it with the default
        ' handler.
        System.Diagnostics.Process.Start(sender.Text)
    End Sub

    Private Sub lnkWwwWarAn_Click(sender As Object, e As EventArgs)
        System.Diagnostics.Process.Start(sender.Text)
    End Sub

    Private Sub wwwLnkClicked()
        System.Diagnostics.Process.Start("www.installer-home.example")
    End Sub

    Private Sub pb_intro_langGB_Click(sender As Object, e As EventArgs) Handles pb_intro_langGB.Click
        ' The culture is set before tabsInit so the intro tab is rebuilt with the new language's
        ' resources.
        Thread.CurrentThread.CurrentUICulture = New CultureInfo("en-GB")
        Thread.CurrentThread.CurrentCulture = New CultureInfo("en-GB")
        glbLanguage = "en-GB"
        tabsInit("Tab_0_Intro")
    End Sub

    Private Sub pb_intro_langPL_Click(sender As Object, e As EventArgs) Handles pb_intro_langPL.Click
        Thread.CurrentThread.CurrentUICulture = New CultureInfo("pl-PL")
        Thread.CurrentThread.CurrentCulture = New CultureInfo("pl-PL")
        glbLanguage = "pl-PL"
        tabsInit("Tab_0_Intro")
    End Sub

    ''' <summary>
    ''' Collects the second space-separated token of each line starting "(setq ", e.g. "(setq abc
    ''' 5)" yields "abc"; Like is already case-insensitive here, and a file with no such lines
    ''' returns Nothing.
    ''' </summary>
    Private Function allCnfVarNames(cnfFilePath)
        Dim outArr() As String, onCnfFldrFileArr() As String, index As Integer
        Dim strLn, vLn() As String
        onCnfFldrFileArr = File.ReadAllLines(cnfFilePath, System.Text.Encoding.UTF8)

        For Each strLn In onCnfFldrFileArr
            If LCase(strLn) Like LCase("(setq *") Then

                vLn = Split(strLn, " ")

                index = If(outArr Is Nothing, 0, UBound(outArr) + 1)
                ReDim Preserve outArr(index)
                outArr(index) = vLn(1)
            End If
        Next
        allCnfVarNames = outArr
    End Function

    ''' <summary>
    ''' For each variable name, the line found in the source file replaces the line found in the
    ''' target file, and the target file is then rewritten as UTF-8.
    ''' </summary>
    Private Sub setCorctCnfDataInCnfFile(acdModuleVer, inCnfFilePath, trgtCnfFilePath, varNazToSetArr)
        Dim tmpindex As Integer
        Dim onCnfFldrFileArr() As String = File.ReadAllLines(inCnfFilePath, System.Text.Encoding.UTF8)
        Dim inCnfFileArr() As String = File.ReadAllLines(trgtCnfFilePath, System.Text.Encoding.UTF8)
        Dim vLn() As String, valI As Integer, valT, modVerNr As Version

        For Each varNaz As String In varNazToSetArr
            tmpindex = findStrInArr(onCnfFldrFileArr, varNaz)
            valI = findStrInArr(inCnfFileArr, varNaz)
            If tmpindex <> -1 Then
                ' Only a preceding line that matches ";;v*.*", which needs a dot, is treated as a
                ' version marker; otherwise the line is copied unconditionally.
                If inCnfFileArr(CInt(valI - 1)) Like ";;v*.*" Then
                    ' The module version is the first space-separated word, e.g. "v1.10 beta"
                    ' gives "v1.10"; Version needs two to four numeric parts or it throws.
                    vLn = acdModuleVer.split(" ")

                    ' Marker and module version are compared as versions, e.g. ";;v1.2" gives 1.2
                    ' and "v1.10" gives 1.10, so the variable line is replaced because 1.2 < 1.10.
                    valT = New Version(Regex.Replace(inCnfFileArr(CInt(valI - 1)), "[;v]", String.Empty))
                    modVerNr = New Version(Regex.Replace(vLn(0), "[;v]", String.Empty))

                    If valT < modVerNr Then inCnfFileArr(CInt(valI)) = onCnfFldrFileArr(CInt(tmpindex))
                Else
                    inCnfFileArr(valI) = onCnfFldrFileArr(tmpindex)
                End If


            End If
        Next

        writeToFile(trgtCnfFilePath, inCnfFileArr, False, System.Text.Encoding.UTF8)

    End Sub

    ''' <summary>
    ''' Reapplies this form's localized resources for the given culture to each direct child of the
    ''' named tab page; nested controls are not visited.
    ''' </summary>
    Private Sub ChangeLanguageByTab(ByVal Language As String, ByVal tabNameToModify As String)
        Dim resources As New System.ComponentModel.ComponentResourceManager(Me.GetType)
        Dim culture As New CultureInfo(Language)
        Dim tmppoint As Point
        Dim tmpSize As Size
        Dim tmpControlLocked As Boolean

        For Each c As Control In mainTabLabel.Controls
            If c.Name = tabNameToModify Then
                For Each cc As Control In c.Controls
                    ' Visible controls are hidden while resources are applied and shown again
                    ' afterwards; controls that were already hidden stay hidden.
                    If cc.Visible Then
                        cc.Visible = False
                        tmpControlLocked = True
                    End If
                    tmppoint = cc.Location
                    tmpSize = cc.Size
                    resources.ApplyResources(cc, cc.Name, culture)
                    ' The old location is restored, and the old size is fixed as both maximum and
                    ' minimum, so the layout values in the resources cannot move or resize the
                    ' control.
                    cc.Location = tmppoint
                    cc.MaximumSize = tmpSize
                    cc.MinimumSize = tmpSize

                    If tmpControlLocked Then
                        cc.Visible = True
                        tmpControlLocked = False
                    End If
                Next
            End If
        Next
    End Sub

    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click
        ' Writes the embedded PDF to "ManunalInstallation.pdf" in the current working directory,
        ' overwriting any existing file, then opens it with the default viewer.
        Dim fileBytes() As Byte = (My.Resources.GekOn_instalacja_bez_użycia_Programu_Instalacyjnego)
        Using fileOutputStream As New FileStream("ManunalInstallation.pdf", FileMode.Create)
            fileOutputStream.Write(fileBytes, 0, fileBytes.Length)
        End Using
        System.Diagnostics.Process.Start("ManunalInstallation.pdf")
    End Sub

End Class
