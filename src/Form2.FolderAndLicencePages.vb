Option Compare Text
Imports System
Imports System.IO
Imports System.Drawing.ColorTranslator
Imports System.Windows.Forms
Imports System.Globalization

Imports Microsoft.Win32
Imports Microsoft.VisualBasic.FileIO


Partial Public Class Form2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes one registry value and never throws: returns "ok" on success or the exception message
    ''' on failure. With Option Compare Text, "STRING", "String" and "string" all match the same
    ''' case.
    ''' </summary>
    Private Function addToRegistry2(ByVal regToChangeInfoArr,
                                    ByVal regValType, ByVal regMainKeyToChangeObj) As String
        Dim funRet As String = "ok"
        'regMainKeyToChangeObj je obiektem RegistryKey - główny klucz rejestru, w którym chcemy coś zmienić
        'regValType może być tylko "String", "DWORD" oraz "BYTE"
        'regToChangeInfoArr jest tablicą, w której są 3 elementy:
        '-- -- REGKEYPATH, REGKEYNAME, KEYVALUE
        '-- -- gdzie REGKEYPATH -> Ścieżka klucza w rejestrze
        '-- -- gdzie REGKEYNAME -> Nazwa wartości w kluczu
        '-- -- gdzie KEYVALUE -> Wartosc, jaka zostanie wpisana w rejestr
        'Wniosek: albo warunkiem jest, że trzeba stworzyć nowy klucz
        '         albo wystarczy zmienić wartość w istniejącym kluczu
        Try
            ' Opens the key writable, and creates it when OpenSubKey returns Nothing, so a missing
            ' key path is not an error.
            ' A trailing "\" is dropped: Mono's registry keeps a key opened with it apart from the same
            ' key opened without it, and later reads would not see the values written there.
            Dim regKeyPath As String = CStr(regToChangeInfoArr(0)).TrimEnd("\"c)
            Dim rKey As RegistryKey = regMainKeyToChangeObj.OpenSubKey(regKeyPath, True)
            If rKey Is Nothing Then
                rKey = regMainKeyToChangeObj.CreateSubKey(regKeyPath)
            End If
            ' A regValType other than STRING, DWORD or BYTE writes nothing but still returns "ok".
            Select Case regValType
                Case "STRING"
                    rKey.SetValue(regToChangeInfoArr(1), regToChangeInfoArr(2), RegistryValueKind.String)
                Case "DWORD"
                    rKey.SetValue(regToChangeInfoArr(1), regToChangeInfoArr(2), RegistryValueKind.DWord)
                Case "BYTE"
                    ' BYTE data is comma-separated hex without a prefix, e.g. "0A,FF" gives {10,
                    ' 255}. A "0x" prefix or a value above FF makes Byte.Parse throw, and the
                    ' message is returned.
                    Dim byteValArr As String() = Split(regToChangeInfoArr(2), ",")
                    Dim byteArr(byteValArr.Length - 1) As Byte
                    For i As Integer = 0 To byteValArr.Length - 1
                        byteArr(i) = [Byte].Parse(byteValArr(i), Globalization.NumberStyles.AllowHexSpecifier) 'zapisanie danych w hex
                    Next
                    rKey.SetValue(regToChangeInfoArr(1), byteArr, RegistryValueKind.Binary)
            End Select
            rKey.Close()
        Catch ex As Exception
            funRet = ex.Message
        End Try
        Return funRet
    End Function

    Private Sub btn_Intro_Next_Click(sender As Object, e As EventArgs) Handles btn_Intro_Next.Click
        ' Holding Ctrl+Shift while pressing Next opens the debug form.
        If My.Computer.Keyboard.CtrlKeyDown And My.Computer.Keyboard.ShiftKeyDown Then
            glbShowDebugFrmTrg = True
            dbgForm = New Form1
            dbgForm.Show()
            dbgForm.StartPosition = FormStartPosition.Manual
        End If
        '   ------ Dla exe: -----
        selectNewTab(glbTabOrderSelectArr, "NEXT") 'Dla exe
    End Sub

    Private Sub btn_setFldr_Prev_Click(sender As Object, e As EventArgs) Handles btn_setFldr_Prev.Click
        selectNewTab(glbTabOrderSelectArr, "PREV")
    End Sub

    Private Sub btn_ChoseFldr_setFldr_Click(sender As Object, e As EventArgs) Handles btn_ChoseFldr_setFldr.Click
        Dim chosenFldr As String
        Dim dlg As New FolderBrowserDialog
        Dim isNewFldrExistIsKnowen As Boolean
        Dim newFldrName As String

        dlg.SelectedPath = "C:" 'Wybieramy na jakim dysku chcemy na poczatku
        glbFullInstallFldrPath = dirLbl_setFldr.Text

        isNewFldrExistIsKnowen = True
        ' Default folder name appended to the chosen path. In rebound mode it is empty, because
        ' the existing install folder itself must be picked.
        newFldrName = "MelroLia Pack" & glbIsBetaInstalation  'Początkowa nazwa folderu
        If glbIsMelroLiaToReBound = True Then
            isNewFldrExistIsKnowen = False
            newFldrName = ""
        End If
        If dlg.ShowDialog = DialogResult.OK Then    'etap 1 = Wybieranie głownego folderu
            chosenFldr = dlg.SelectedPath
            ' Option Compare Text makes this match case-insensitive. A picked folder already named
            ' like the target is not nested a second time; in rebound mode it is taken as picked.
            If Path.GetFileName(chosenFldr) = newFldrName Or newFldrName = "" Then
                dirLbl_setFldr.Text = Mid(chosenFldr, 1, 1) & Replace(Mid(chosenFldr, 2), "\\", "\")
            Else
                ' Collapses the double backslash left when a drive root is picked, e.g. "C:\" &
                ' "\" & "MelroLia Pack" becomes "C:\MelroLia Pack". The first character is kept out
                ' of it, so a network path "\\server\share" keeps its leading "\\".
                dirLbl_setFldr.Text = Mid(chosenFldr, 1, 1) & Replace(Mid(chosenFldr, 2) & "\" & newFldrName, "\\", "\")
            End If
            glbFullInstallFldrPath = dirLbl_setFldr.Text

            ' In rebound mode the picked folder must contain an oldWarAn or GekOn subfolder. Index
            ' 0 sets the WarAn flag and index 1 the GeekOn flag; both are cleared first, so only
            ' the folder picked last counts.
            If glbIsMelroLiaToReBound = True Then
                isWarAnToInstal = False
                isGeekOnToInstal = False
                Dim moduleFldrNazArr() As String = {"oldWarAn", "GekOn"}
                For i As SByte = 0 To UBound(moduleFldrNazArr)
                    If My.Computer.FileSystem.DirectoryExists(chosenFldr & "\" & moduleFldrNazArr(i)) Then 'jezeli istnieje taki folder, to:
                        If i = 0 Then 'jezeli jest to nazwa, co do ktorej ustalono ze oznacza WarAn'a (tzn oldWarAn), to:
                            isWarAnToInstal = True
                        ElseIf i = 1 Then
                            isGeekOnToInstal = True
                        End If
                    End If
                Next
                ' No known module folder was found, so the error is shown and Next stays disabled.
                If isWarAnToInstal = False And isGeekOnToInstal = False Then
                    lbl_tlo_setFldr.Visible = True
                    lbl_tlo_setFldr.SendToBack()
                    pb_errImg_setFldr.Visible = True
                    lbl_errInfo_setFldr.Text = My.Resources.Statements.String67 & vbNewLine & My.Resources.Statements.String68
                    lbl_errInfo_setFldr.Visible = True
                    lbl_errInfo_setFldr.BringToFront()
                    btn_setFldr_Next.Enabled = False
                Else
                    ' An existing install is reused, so the config-data step is dropped from the
                    ' tab order.
                    glbTabOrderSelectArr = delFromArr(glbTabOrderSelectArr, {"TabSetCnfData"})
                    pb_errImg_setFldr.Visible = False
                    lbl_errInfo_setFldr.Visible = False
                    lbl_tlo_setFldr.Visible = False
                    btn_setFldr_Next.Enabled = True
                    setFldrErrInfo = Nothing
                End If
            Else
                checkIsChosenFldrCorrect(chosenFldr, newFldrName, GLBinstallFldrPath, setFldrErrInfo, GLBnewExistFldrName,
                                         lbl_errInfo_setFldr, pb_errImg_setFldr, lbl_tlo_setFldr, btn_setFldr_Next, isNewFldrExistIsKnowen)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Untyped parameters are late-bound. The three GLB arguments are ByRef so the caller's globals
    ''' get updated. chosenFldr must be non-empty, or Substring(-1) throws.
    ''' </summary>
    Private Sub checkIsChosenFldrCorrect(ByVal chosenFldr, ByVal addFldrName, ByRef GLBfldrPath, ByRef GLBerrInfo, ByRef GLBnewFlrdName,
                                         ByVal errInfoObj, ByVal errImgObj, ByVal errTloObj, ByVal nextBtnObj, ByVal checkIfDirExistTrg)
        'Wybrany folder trzeba jeszcze sprawdzić, bo: 
        '1.-stoi już na nim ukośnik \ (jesli tak, to go usuwam)
        'zmienne GLBfldrPath, GLBerrInfo, GLBnewFlrdName są zmiennymi GLB (globalnymi). Dlatego przekazujemy je przez ByRef (by działały jako byRef, a nie byval, czyli by byly globalne, a nie lokalne)
        addDebugStr(dbgForm, vbNewLine & vbNewLine & "------------------ Procedura checkIsChosenFldrCorrect")
        addDebugStr(dbgForm, vbTab & "zmienna chosenFldr: " & CStr(chosenFldr))
        ' Strips one trailing backslash, e.g. "C:\" becomes "C:", so later joins with "\" do not
        ' double it.
        If chosenFldr.substring(chosenFldr.length - 1) = "\" Then
            chosenFldr = chosenFldr.substring(0, chosenFldr.length - 1)
        End If
        Dim isAccess As String = isPathAccessOk(chosenFldr)
        addDebugStr(dbgForm, vbTab & "zmienna isAccess: " & isAccess)
        Select Case isAccess
            ' Any result other than "AccessOk" shows the error and disables Next.
            Case Is <> "AccessOk"
                errInfoObj.Text = My.Resources.Statements.String69 & vbNewLine & My.Resources.Statements.String70
                GLBerrInfo = errInfoObj.Text 'aktualizacja zmiennej globalnej 
                errImgObj.Visible = True
                errTloObj.Visible = True
                errInfoObj.BringToFront()
                nextBtnObj.Enabled = False
            Case Else
                GLBerrInfo = Nothing
                Dim chcekedDirExist As Boolean
                ' With no folder name to add, or when the path already ends in that name, the path
                ' itself is checked. Otherwise the subfolder is checked.
                If addFldrName Is Nothing Or addFldrName = "" Then
                    chcekedDirExist = My.Computer.FileSystem.DirectoryExists(chosenFldr)
                ElseIf Path.GetFileName(chosenFldr) = addFldrName Then
                    chcekedDirExist = My.Computer.FileSystem.DirectoryExists(chosenFldr)
                Else
                    chcekedDirExist = My.Computer.FileSystem.DirectoryExists(chosenFldr + "\" + addFldrName)
                End If

                nextBtnObj.Enabled = True
                ' Stores the parent path as picked, without addFldrName appended.
                GLBfldrPath = chosenFldr 'aktualizacja zmiennej globalnej 
                If checkIfDirExistTrg = True Then  'ta zmienna jest True dla setFldr, bo wtedy: szukamy czy istnieje w danym kat. a jak tak, to go sprawdzam

                    ' In setFldr mode an existing target folder is only a warning. Next stays
                    ' enabled, and the folder is marked to be moved to backup.
                    If chcekedDirExist = True Then
                        errInfoObj.Sendtoback()
                        GLBerrInfo = "MelroLia Pack" & glbIsBetaInstalation & My.Resources.Statements.String71 & vbNewLine & My.Resources.Statements.String72
                        errInfoObj.Text = GLBerrInfo
                        errImgObj.Visible = True
                        errTloObj.Visible = True
                        errInfoObj.BringToFront()

                        ' GLBnewFlrdName receives the full path of the existing folder that will
                        ' be backed up.
                        If Path.GetFileName(chosenFldr) = addFldrName Then
                            GLBnewFlrdName = chosenFldr
                        Else
                            GLBnewFlrdName = chosenFldr + "\" + addFldrName
                        End If
                        glbIsToMoveToBackupFldrTrg = True
                    Else
                        ' No existing folder, so no backup is made and any earlier warning is
                        ' cleared.
                        errInfoObj.Text = ""
                        errImgObj.Visible = False
                        errTloObj.Visible = False
                        GLBnewFlrdName = Nothing
                        glbIsToMoveToBackupFldrTrg = False
                    End If

                Else    'a jeżeli jest False, to po prostu musi takowy istniec, a jak nie istnieje, to generujemy błąd
                    ' In this mode the folder must already exist.
                    If chcekedDirExist = True Then
                        GLBerrInfo = Nothing
                        nextBtnObj.Enabled = True
                        errInfoObj.Text = ""
                        errImgObj.Visible = False
                        errTloObj.Visible = False
                    Else
                        GLBerrInfo = My.Resources.Statements.String73 & vbNewLine & My.Resources.Statements.String74
                        errInfoObj.Text = GLBerrInfo
                        errImgObj.Visible = True
                        errTloObj.Visible = True
                        errInfoObj.BringToFront()
                    End If
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Returns the first name not yet present under path: mainFldrName, then "mainFldrName #1",
    ''' "#2", and so on.
    ''' </summary>
    Private Function getFldrName(ByVal path, ByVal mainFldrName)
        Dim ret As String
        Dim i As Double = 1
        ret = mainFldrName
        While My.Computer.FileSystem.DirectoryExists(path & "\" & ret)
            ret = mainFldrName & " #" & CStr(i)
            i = i + 1
        End While
        Return ret
    End Function

    Private Sub btn_lic_Prev_Click(sender As Object, e As EventArgs) Handles btn_lic_Prev.Click
        selectNewTab(glbTabOrderSelectArr, "PREV")
    End Sub

    Private Sub btn_lic_next_Click(sender As Object, e As EventArgs) Handles btn_lic_next.Click
        ' ------ Dla exe: 
        addDebugStr(dbgForm, vbNewLine & "------------------ Procedura btn_lic_next_Click")

        ' CAD detection and building the tab order run only on the first pass. Going back and
        ' pressing Next again reuses them, so tabs are not appended twice.
        If glbCadProductNameArr Is Nothing Then  'Pozwala obsłużyć: kiedy zostalo wywołane szukanie CADow, a kiedy nie 
            ' Truncates the tab order after the licence tab before new tabs are appended.
            glbTabOrderSelectArr = cutEndOfArr(glbTabOrderSelectArr, "Tab_1_Lic") 'reboot tabow do skryptow do momentu akceptacji licencji
            checkAndGetAllCad() ' sprawdza, jakie CADy są w systemie i jakie ich wersje(produkty) obsługuje
            ' Stays Nothing when no supported CAD was found, which leads to the no-CAD error tab.
            If TypeOf (glbCadProductNameArr) Is Array Then 'czy w ogóle jakiś CAD jest
                setCorrectCadArr(New String() {"LT", "ZWCAD 2017"})  'ustawia, jakie CADy mogą być instalowane
                checkIsMelroLiaModulInstalled("oldWarAn", glbPrevInstalInfo, 1, "WarAn-Config.txt") 'info o tym, co jest zainstalowane i czy w ogóle
                checkIsMelroLiaModulInstalled("GekOn", glbPrevInstalInfo, 2, "GekOn-Config.txt")
                GLBisPdfAtomsInstalled = checkPdfAtoms() 'Checks if PDF atoms works 

                ' A 0 here means no earlier module was found, so this is a fresh install.
                ' Otherwise the user chooses an action.
                If glbPrevInstalInfo(0) = 0 Then  'Moge skorzystac z glbPrevInstalInfo(0) bo jest tablica a nie tekst, bo tekst ma aktualizowany pod koniec (lub na początku przy braku CADa)
                    glbIsMelroLiaToInstall = True
                    setCadTabToShow()
                    ' Only module values 1, 2 and 3 append tabs. Value 3 adds the pack-choice tab
                    ' before config data.
                    Select Case True
                        Case glbWhichModuleToInstall = 1
                            'Kolejność wybranych zakładek. 
                            glbTabOrderSelectArr = ArrConcat(glbTabOrderSelectArr, {"TabSetFldr", "TabSetCnfData", "TabConfirm", "TabInstall>TabInstall_GeekOn"})
                        Case glbWhichModuleToInstall = 2
                            glbTabOrderSelectArr = ArrConcat(glbTabOrderSelectArr, {"TabSetFldr", "TabSetCnfData", "TabConfirm", "TabInstall>TabInstall_WarAn"})
                        Case glbWhichModuleToInstall = 3
                            glbTabOrderSelectArr = ArrConcat(glbTabOrderSelectArr, {"TabSetFldr", "TabChoosePack", "TabSetCnfData", "TabConfirm", "TabInstall>TabInstall_GeekOn"})
                    End Select
                Else
                    glbTabOrderSelectArr = ArrConcat(glbTabOrderSelectArr, {"TabChoseAction"})
                End If
            Else 'gdy nie ma żadnego CADa:
                glbTabOrderSelectArr = ArrConcat(glbTabOrderSelectArr, {"TabErrInfo>TabNoCAD"})
            End If
        End If
        ' The debug dump runs on every click, including later passes that skip detection.
        addDebugStr(dbgForm, "--- Sprawdzenie, które CADy są obslugiwane ---")
        addDebugStr(dbgForm, "Zmienna glbCorrCadArr: ")
        addDebugStr(dbgForm, glbCorrCadArr)
        addDebugStr(dbgForm, "Zmienna glbCadProductNameArr: ")
        addDebugStr(dbgForm, glbCadProductNameArr)
        addDebugStr(dbgForm, "-----------------------------")
        '   ------ Dla exe: -----
        selectNewTab(glbTabOrderSelectArr, "NEXT") 'Dla exe
    End Sub

    Private Sub rb_lic_accept_CheckedChanged(sender As Object, e As EventArgs) Handles rb_lic_accept.CheckedChanged
        btn_lic_next.Enabled = True
    End Sub

    Private Sub rb_lic_NoAccept_CheckedChanged(sender As Object, e As EventArgs) Handles rb_lic_NoAccept.CheckedChanged
        btn_lic_next.Enabled = False
    End Sub

    Private Sub btn_NoCAD_Close_Click(sender As Object, e As EventArgs) Handles btn_errInfo_Close.Click
        Application.Exit()
    End Sub

    Private Sub btn_twoCAD_Prev_Click(sender As Object, e As EventArgs) Handles btn_twoCAD_Prev.Click
        selectNewTab(glbTabOrderSelectArr, "PREV")
    End Sub

    Private Sub btn_oneCAD_Prev_Click(sender As Object, e As EventArgs) Handles btn_oneCAD_Prev.Click
        selectNewTab(glbTabOrderSelectArr, "PREV")
    End Sub

    Private Sub btn_oneCAD_Next_Click(sender As Object, e As EventArgs) Handles btn_oneCAD_Next.Click
        selectNewTab(glbTabOrderSelectArr, "NEXT")
    End Sub

    Private Sub btn_twoCAD_Next_Click(sender As Object, e As EventArgs) Handles btn_twoCAD_Next.Click
        'Zbiera wszystkie zaznaczone CADy (checkboxy), dla których ma zostać przeprowadzona instalacja

        Dim chechBoxObj As CheckBox
        ' The CAD list and the version string are rebuilt from scratch on each click.
        acVer = ""
        glbForWhichCadDoInstall = {}

        ' Requires controls cb_cad0_twoCAD through cb_cad7_twoCAD to exist. Find(...)(0) throws if
        ' one is missing.
        For i As Integer = 0 To 7 'Max 8 CADow obslugiwanych
            chechBoxObj = Me.Controls.Find("cb_cad" & CStr(i) & "_twoCAD", True)(0)
            If chechBoxObj.Checked = True Then
                ' Checkbox position i maps to the CAD index stored in glbCorrCadArr(i).
                addToArr(glbForWhichCadDoInstall, {CSByte(glbCorrCadArr(i))})
                acVer = acVer & glbCadProductNameArr(glbCorrCadArr(i)) & ";"
            End If
        Next
        ' Removes the trailing separator, e.g. "A;B;" becomes "A;B".
        acVer = acVer.Trim(";"c)
        selectNewTab(glbTabOrderSelectArr, "NEXT")
    End Sub

    Private Sub btn_setFldr_Next_Click(sender As Object, e As EventArgs) Handles btn_setFldr_Next.Click
        selectNewTab(glbTabOrderSelectArr, "NEXT")
    End Sub

    Private Sub cb_WarAn_choosePack_CheckedChanged(sender As Object, e As EventArgs) Handles cb_WarAn_choosePack.CheckedChanged
        isPackChosen(cb_WarAn_choosePack.Checked, cb_GeekOn_choosePack.Checked)
    End Sub

    Private Sub cb_GeekOn_choosePack_CheckedChanged(sender As Object, e As EventArgs) Handles cb_GeekOn_choosePack.CheckedChanged
        isPackChosen(cb_WarAn_choosePack.Checked, cb_GeekOn_choosePack.Checked)
    End Sub

    Private Sub btn_choosePack_Prev_Click(sender As Object, e As EventArgs) Handles btn_choosePack_Prev.Click
        selectNewTab(glbTabOrderSelectArr, "PREV")
    End Sub
    ' Dole - wszystko co do TwoCAD ( dla glbIsGUI_CAD_ModeTrg = False )

    Private Sub lbl_cad0_twoCAD_Click(sender As Object, e As EventArgs) Handles lbl_cad0_twoCAD.Click
        checkObjStatus(cb_cad0_twoCAD)
        getAcVerTwoCad(cb_cad0_twoCAD)
    End Sub

    Private Sub lbl_cad1_twoCAD_Click(sender As Object, e As EventArgs) Handles lbl_cad1_twoCAD.Click
        checkObjStatus(cb_cad1_twoCAD)
        getAcVerTwoCad(cb_cad1_twoCAD)
    End Sub

    Private Sub lbl_cad2_twoCAD_Click(sender As Object, e As EventArgs) Handles lbl_cad2_twoCAD.Click
        checkObjStatus(cb_cad2_twoCAD)
        getAcVerTwoCad(cb_cad2_twoCAD)
    End Sub

    Private Sub lbl_cad3_twoCAD_Click(sender As Object, e As EventArgs) Handles lbl_cad3_twoCAD.Click
        checkObjStatus(cb_cad3_twoCAD)
        getAcVerTwoCad(cb_cad3_twoCAD)
    End Sub

    Private Sub lbl_cad4_twoCAD_Click(sender As Object, e As EventArgs) Handles lbl_cad4_twoCAD.Click
        checkObjStatus(cb_cad4_twoCAD)
        getAcVerTwoCad(cb_cad4_twoCAD)
    End Sub

    Private Sub lbl_cad5_twoCAD_Click(sender As Object, e As EventArgs) Handles lbl_cad5_twoCAD.Click
        checkObjStatus(cb_cad5_twoCAD)
        getAcVerTwoCad(cb_cad5_twoCAD)
    End Sub

    Private Sub lbl_cad6_twoCAD_Click(sender As Object, e As EventArgs) Handles lbl_cad6_twoCAD.Click
        checkObjStatus(cb_cad6_twoCAD)
        getAcVerTwoCad(cb_cad6_twoCAD)
    End Sub

End Class
