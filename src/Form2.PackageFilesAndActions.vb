' Option Compare Text makes every = and <> string test here case-insensitive. This part of the
' installer wizard form moves a folder's contents after a rename probe, copies the package folders
' into the install folder, checks a source folder for the expected layout and version files, and
' tests write access by moving a temp file. The rest are wizard handlers that enable, grey out and
' toggle the choice controls. isPackChosen stores the package flags that copyMelroLiaFiles later
' reads. findStrInArr is the shared substring lookup behind both the move exclusions and the
' package checks.
Option Compare Text

Imports System.IO
Imports Microsoft.VisualBasic.FileIO

Partial Public Class Form2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Moves every subfolder and file of fldrToMovePath into fldrToMoveToPath, overwriting existing
    ''' targets. Before moving, it renames the source folder and renames it back to check that
    ''' nothing in it is locked. The loop only ends after a probe rename succeeds.
    ''' </summary>
    Private Sub moveAllFldrContnts(fldrToMovePath, fldrToMoveToPath, excludeFldrNameArr)
        Dim subDirArr() As String
        Dim FilesInFolder() As String
        Dim resp As String
        Dim fileInFldr As String
        Dim dirToMoveNaz As String
        Dim parFldrOfFldrToMove As String

        ' The folder and file lists are read once, before the loop, so every retry moves the
        ' entries that existed at the first call.
        subDirArr = Directory.GetDirectories(fldrToMovePath)
        FilesInFolder = Directory.GetFiles(fldrToMovePath)
        dirToMoveNaz = Path.GetFileName(fldrToMovePath)
        parFldrOfFldrToMove = Path.GetDirectoryName(fldrToMovePath)

        ' Any value other than "OK" lets the loop run at least once. Inside the loop, resp holds
        ' either "OK" or the exception message from the probe rename.
        resp = "firstIter"

        Do While resp <> "OK"

            resp = "OK"
            Try
                'testowa zmiana nazwy.jesli powiedzie sie - nie bylo plikow uzywanych przez inne procesy
                My.Computer.FileSystem.RenameDirectory(fldrToMovePath, dirToMoveNaz & "_test")
            Catch ex As Exception
                resp = ex.Message
            End Try

            If resp = "OK" Then
                ' RenameDirectory takes only a new name, so the probe used dirToMoveNaz & "_test"
                ' in the same parent folder. It is rebuilt here from the parent path to undo the
                ' probe.
                My.Computer.FileSystem.RenameDirectory(parFldrOfFldrToMove & "\" & dirToMoveNaz & "_test", dirToMoveNaz)

                'utworz jesli nie istniek te sciezke
                If Not My.Computer.FileSystem.DirectoryExists(fldrToMoveToPath) Then
                    Directory.CreateDirectory(fldrToMoveToPath)
                End If

                For Each fldrPath In subDirArr
                    ' findStrInArr checks whether an exclusion entry contains the subfolder name,
                    ' ignoring case. With the entry "backup_old", a subfolder named "backup" is
                    ' skipped but one named "old_backup" is moved.
                    If findStrInArr(excludeFldrNameArr, Path.GetFileName(fldrPath)) = -1 Then
                        'the path isn't on the excludeArr
                        My.Computer.FileSystem.MoveDirectory(fldrPath, fldrToMoveToPath & "\" & Path.GetFileName(fldrPath), True)
                    End If
                Next

                For Each fileInFldr In FilesInFolder
                    My.Computer.FileSystem.MoveFile(fileInFldr, fldrToMoveToPath & "\" & Path.GetFileName(fileInFldr), True)
                Next
            End If

            If resp <> "OK" Then

                ' The probe failed, so a modal error dialog shows the folder path, and the loop
                ' then tries the rename again. btnRepeatPressed is reset before each display.
                errInfoFrm = New frmMoveDirErr

                With errInfoFrm

                    .StartPosition = FormStartPosition.CenterScreen
                    .btn_PONOW_errFrm.Text = My.Resources.Statements.String124
                    .btn_Exit_errFrm.Text = My.Resources.Statements.String125
                    .lbl_dirNaz_errFrm.Text = My.Resources.Statements.String75 & vbCrLf & "  " & fldrToMovePath
                    .lbl_info_errFrm.Text = My.Resources.Statements.String76
                    .lbl_main_errFrm.Text = My.Resources.Statements.String90
                    .btnRepeatPressed = False
                    .ShowDialog(Me)

                End With

            End If

        Loop

    End Sub

    ''' <summary>
    ''' Copies the package into glbFullInstallFldrPath using the folder names in
    ''' GLBaidCadFldrNazArr. Entry 0 gives top-level files only, entry 5 goes to comm, and entries 1
    ''' and 2 go to oldWarAn and GekOn only when isPackChosen set those flags. It then deletes files
    ''' by pattern.
    ''' </summary>
    Private Sub copyMelroLiaFiles()


        Dim configFilesList() As String
        Dim file As String
        Dim extToDel() As String
        Dim fileToDeletePath As String


        Dim configFileArr() As String


        addDebugStr(dbgForm, vbCrLf & "------------------ Procedura copyMelroLiaFiles")
        addDebugStr(dbgForm, "Zmienna acVer: " & acVer)

        addDebugStr(dbgForm, "Zmienna glbForWhichCadDoInstall 0-Acad 1-Bcad: ")

        For licz = 0 To UBound(glbForWhichCadDoInstall)
            addDebugStr(dbgForm, vbTab & "[" & licz & "]: " & glbForWhichCadDoInstall(licz))
        Next


        configFileArr = New String() {"", "", ""}
        extToDel = New String() {"*.fas", "*.des", "*.zel"}
        configFileArr = New String() {"fas", "des", "zel"}
        ' This last assignment is the value the delete loop below uses. Every entry is empty, so
        ' no files are deleted. Only a non-empty pattern such as "*.fas" would start the recursive
        ' delete.
        extToDel = New String() {"", "", ""}

        addDebugStr(dbgForm, "Zmienna extToDel: ")
        addDebugStr(dbgForm, extToDel)
        addDebugStr(dbgForm, "-----------------------------")


        'kopiuj wszystkie pliki ze sciezki startInstlerDir
        'do docelowej lokalizacji
        configFilesList = Directory.GetFiles(startInstlerDir & "\" & GLBaidCadFldrNazArr(0))
        ' Existing files with the same name are overwritten. Files inside subfolders of this
        ' source folder are not copied.
        For Each file In configFilesList
            My.Computer.FileSystem.CopyFile(file, glbFullInstallFldrPath & "\" & Path.GetFileName(file), True)
        Next

        'skopuj folder 'comm'
        My.Computer.FileSystem.CopyDirectory(startInstlerDir & "\" & GLBaidCadFldrNazArr(5), glbFullInstallFldrPath & "\comm", True)

        'skopiuj folder starych zeliczkow jesli go wybrales
        If isWarAnToInstal Then
            My.Computer.FileSystem.CopyDirectory(startInstlerDir & "\" & GLBaidCadFldrNazArr(1), glbFullInstallFldrPath & "\oldWarAn", True)
        End If

        'skopiuj folder GekOn jesli go wybrales
        If isGeekOnToInstal Then
            My.Computer.FileSystem.CopyDirectory(startInstlerDir & "\" & GLBaidCadFldrNazArr(2), glbFullInstallFldrPath & "\GekOn", True)
        End If

        'usun ze sciezki docelowej wszytskie pliki o podanych rozszerzeniach
        For Each configFile In extToDel
            If configFile <> "" Then
                For Each fileToDeletePath In My.Computer.FileSystem.GetFiles(glbFullInstallFldrPath,
                                        FileIO.SearchOption.SearchAllSubDirectories, New String() {configFile})
                    My.Computer.FileSystem.DeleteFile(fileToDeletePath)

                Next

            End If
        Next


    End Sub

    ''' <summary>
    ''' Waits by polling the clock instead of sleeping. DoEvents keeps the form repainting and
    ''' handling input, so event handlers may run while the wait is in progress. A Seconds value of
    ''' 0 or less still runs the loop once.
    ''' </summary>
    Public Sub Delay(ByVal Seconds As Integer)

        Dim rightNow As DateTime = DateTime.Now.AddSeconds(Seconds)
        Dim diff As TimeSpan


        Do
            diff = rightNow.Subtract(DateTime.Now)
            Application.DoEvents()
        Loop While diff.TotalSeconds > 0

    End Sub

    ''' <summary>
    ''' Returns five integers that are all 0 when the package is complete. A later check runs only
    ''' when no earlier check failed, so at most one slot is non-zero. Slot 0 holds a missing folder
    ''' index plus 1, slot 1 holds 100 when no files exist, slot 2 holds 200 plus a missing version
    ''' file index, slot 3 holds 300 plus a missing config file index, and slot 4 holds 400 when no
    ''' path contains "pc3".
    ''' </summary>
    Private Function checkMelroLiaFiles(strtDir, verFileNazArr, cnfFileNazArr)
        'funkcja sprawdza:
        'czy w strtDir znajduja sie pliki i podfoldery dla programu
        '-jesli tak sprawdza:
        '-czy znajduje sie plik wersji(acad lub bcad)
        '-czy ma zawartosc to plikach wersji
        '-czy znajduja sie pliki konfiguracyjne uzywane do instalacji

        Dim foundFolderPath As String
        Dim i As Integer
        Dim errPosArr(5) As Integer
        Dim errOccur As Boolean = False
        Dim findPosInArr As Integer
        Dim findFilesArr As System.Collections.ObjectModel.ReadOnlyCollection(Of String)
        Dim foundFilePath As String
        Dim verFileContent As String

        Dim k As Double


        ' This replaces the six-element array declared above with a five-element one, so valid
        ' indexes are 0 to 4.
        errPosArr = New Integer() {0, 0, 0, 0, 0}

        ' The folders are checked from last to first and each miss overwrites slot 0, so the
        ' lowest missing index is kept. If folders 4 and 2 are missing, the slot gets 5 and then
        ' 3.
        For k = UBound(GLBaidCadFldrNazArr) To 0 Step -1

            foundFolderPath = strtDir & "\" & GLBaidCadFldrNazArr(k)
            'check if config files are in the folder
            If Not My.Computer.FileSystem.DirectoryExists(foundFolderPath) Then
                errPosArr(0) = k + 1
                errOccur = True
            End If

        Next
        'sprawdz pliki wersji i uzupelnij pola wersji w glownej formatce..
        'sprawdz zawartosc plikow wersji
        'sprawdz czy istnieja pliki konfiguracyjne

        If Not errOccur Then
            foundFolderPath = strtDir
            ' The list holds full paths from every subfolder, so the name searches below also
            ' match text in folder names, not just in file names.
            findFilesArr = My.Computer.FileSystem.GetFiles(foundFolderPath, FileIO.SearchOption.SearchAllSubDirectories)

            If findFilesArr.Count = 0 Then
                errPosArr(1) = 100
                errOccur = True
            End If

        End If

        'sprawdz czy istnieja pliki wersji
        If Not errOccur Then
            For i = 0 To UBound(verFileNazArr)

                findPosInArr = findStrInArr(findFilesArr, verFileNazArr(i))

                If findPosInArr <> -1 Then

                    foundFilePath = findFilesArr(findPosInArr)
                    ' The third line of the UTF-8 version file is taken as the version text. A
                    ' file with fewer than three lines throws here.
                    verFileContent = File.ReadAllLines(foundFilePath, System.Text.Encoding.UTF8)(2)


                    'dodaj informacje o wersji do struktury informacji o wersjach
                    melroLiaModulVer(i) = verFileContent

                Else
                    ' The loop continues after a miss, so the highest missing index is kept. For
                    ' example, if items 0 and 2 are missing, the slot ends as 202.
                    errPosArr(2) = 200 + i
                    errOccur = True

                End If
            Next
        End If

        '========================================
        'sprawdz czy istnieja pliki konfiguracyjne
        If Not errOccur Then
            For i = 0 To UBound(cnfFileNazArr)
                findPosInArr = findStrInArr(findFilesArr, cnfFileNazArr(i))

                If findPosInArr = -1 Then
                    errPosArr(3) = 300 + i
                    errOccur = True

                End If
            Next
        End If

        If Not errOccur Then
            'sprawdz czy istnieja pliki pc3
            findPosInArr = findStrInArr(findFilesArr, "pc3")

            If findPosInArr = -1 Then
                errPosArr(4) = 400
                errOccur = True
            End If

        End If

        Return errPosArr


    End Function

    ''' <summary>
    ''' Returns the index of the last item that contains strToFind, ignoring case, because the loop
    ''' never exits early. It returns -1 when the array is Nothing or nothing matches. Searching
    ''' {"a.txt","b.txt"} for "TXT" gives 1, and an empty search string matches every item.
    ''' </summary>
    Private Function findStrInArr(arrToSearchIn, strToFind)
        'funkcja sparawdza czy dany string występuje w tablicy
        'funkcja zwraca wartosc 0 - (n-1) - pozycja tablicy w ktorym string sie pojawil
        ' -1 - jesli elementu nie ma w tablicy
        Dim Item As String
        Dim LoopPosition As Integer
        findStrInArr = -1

        LoopPosition = 0 'initialize The Loop Position Variable

        If arrToSearchIn IsNot Nothing Then
            For Each Item In arrToSearchIn

                If LCase(Item).Contains(LCase(strToFind)) Then
                    findStrInArr = LoopPosition
                End If

                LoopPosition += 1
            Next
        End If

    End Function

    ''' <summary>
    ''' GetTempFileName creates an empty file in the user's temp folder, and this function tries to
    ''' move it into pathToCheck. On success the moved file is deleted and "AccessOk" is returned.
    ''' On failure the exception message is returned instead.
    ''' </summary>
    Private Function isPathAccessOk(pathToCheck)
        Dim accessResult As String = "AccessOk"

        Dim tempFileTxt As String = System.IO.Path.GetTempFileName()
        Dim fileToCopyPath As String = pathToCheck & "\" & System.IO.Path.GetFileName(tempFileTxt)

        Try

            My.Computer.FileSystem.MoveFile(tempFileTxt, fileToCopyPath)
        Catch ex As Exception

            accessResult = ex.Message
        End Try


        If accessResult = "AccessOk" Then
            My.Computer.FileSystem.DeleteFile(fileToCopyPath)
        End If

        Return accessResult
    End Function

    ''' <summary>
    ''' Next stays disabled, with a message, while neither package is ticked. The install flags are
    ''' updated only when at least one package is chosen, so they keep their previous values
    ''' otherwise.
    ''' </summary>
    Private Sub isPackChosen(isWarAnChecked, isGeekOnChecked)
        If isWarAnChecked = False And isGeekOnChecked = False Then
            btn_choosePack_Next.Enabled = False
            rtb_errInfo1_choosePack.Text = My.Resources.Statements.String77
        Else
            btn_choosePack_Next.Enabled = True
            rtb_errInfo1_choosePack.Text = ""
            isWarAnToInstal = isWarAnChecked
            isGeekOnToInstal = isGeekOnChecked
        End If
    End Sub

    Private Sub lnk_www_Intro_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_www_Intro.LinkClicked
        ' Process.Start on the link text opens it with the system's default handler, usually the
        ' browser for a web address.
        System.Diagnostics.Process.Start(lnk_www_Intro.Text)
    End Sub

    Private Sub rtb_info3_pdfCreator_Link_Clicked(sender As System.Object, e As LinkClickedEventArgs)
        System.Diagnostics.Process.Start(e.LinkText)
    End Sub

    Private Sub btn_setCnfData_Next_Click(sender As System.Object, e As System.EventArgs) Handles btn_setCnfData_Next.Click
        selectNewTab(glbTabOrderSelectArr, "NEXT")
    End Sub

    Private Sub btn_setCnfData_Prev_Click(sender As System.Object, e As System.EventArgs) Handles btn_setCnfData_Prev.Click
        selectNewTab(glbTabOrderSelectArr, "PREV")
    End Sub

    Private Sub btn_setFlrd_setCnfData_Click(sender As System.Object, e As System.EventArgs) Handles btn_setFlrd_setCnfData.Click
        'uzywa dialog obsługujący scieżki.

        Dim selectedFldrPath As String
        Dim flrdBrowDial As New FolderBrowserDialog
        flrdBrowDial.SelectedPath = "C:"

        If flrdBrowDial.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            selectedFldrPath = flrdBrowDial.SelectedPath

            ' The folder always ends in AidCADout, matched without regard to case. A drive root
            ' such as "C:\" is 3 characters long and already ends with a backslash, so it gives
            ' "C:\AidCADout". Other folders get "\AidCADout" appended, and Replace collapses any
            ' doubled backslash.
            If Path.GetFileName(selectedFldrPath) = "AidCADout" Then
                lbl_fldrPath_setCnfData.Text = Replace(selectedFldrPath, "\\", "\")
            Else

                If selectedFldrPath.Length = 3 Then
                    lbl_fldrPath_setCnfData.Text = Replace(selectedFldrPath & "AidCADout", "\\", "\")
                Else
                    lbl_fldrPath_setCnfData.Text = Replace(selectedFldrPath & "\AidCADout", "\\", "\")
                End If

            End If

            glbFullCnfFldrPath = lbl_fldrPath_setCnfData.Text
            ' The check receives the folder exactly as picked, not the path with AidCADout added
            ' that was just stored.
            checkIsChosenFldrCorrect(selectedFldrPath, "AidCADout", GLBsetCnfFldrPath, GLBsetCnfFldrErrInfo, GLBsetCnfNewFldrName, lbl_errInfo_setCnfData, pb_errPic_setCnfData, lbl_tlo_setCnfData, btn_setCnfData_Next, False)

        End If

    End Sub

    Private Sub rb_cleanInstal_choseAction_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rb_cleanInstal_choseAction.CheckedChanged
        ' A clean install cannot keep the config file, so the box is unticked as well as disabled.
        ' Both this handler and the one below also run when their button becomes unchecked.
        cb_saveCnfFile_choseAction.Checked = False
        cb_saveCnfFile_choseAction.Enabled = False
        changeObjStatus(lbl_saveCnfFile_choseAction, cb_saveCnfFile_choseAction.Enabled)
    End Sub

    Private Sub rb_updateMelroLia_choseAction_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rb_updateMelroLia_choseAction.CheckedChanged
        cb_saveCnfFile_choseAction.Enabled = True
        changeObjStatus(lbl_saveCnfFile_choseAction, cb_saveCnfFile_choseAction.Enabled)
    End Sub

    Private Sub lbl_saveCnfFile_choseAction_Click(sender As System.Object, e As System.EventArgs) Handles lbl_saveCnfFile_choseAction.Click
        checkObjStatus(cb_saveCnfFile_choseAction)
    End Sub

    Private Sub lbl_cleanInstal_choseAction_Click(sender As System.Object, e As System.EventArgs) Handles lbl_cleanInstal_choseAction.Click
        checkObjStatus(rb_cleanInstal_choseAction)
    End Sub

    Private Sub lbl_updateMelroLia_choseAction_Click(sender As System.Object, e As System.EventArgs) Handles lbl_updateMelroLia_choseAction.Click
        checkObjStatus(rb_updateMelroLia_choseAction)
    End Sub

    Private Sub lbl_instlMelroLia_ChoseAction_Click(sender As System.Object, e As System.EventArgs) Handles lbl_instlMelroLia_ChoseAction.Click
        checkObjStatus(rb_instlMelroLia_ChoseAction)
    End Sub

    Private Sub lbl_bindToCad_ChoseAction_Click(sender As System.Object, e As System.EventArgs) Handles lbl_bindToCad_ChoseAction.Click
        checkObjStatus(rb_bindToCad_ChoseAction)

    End Sub

    Private Sub rb_instlMelroLia_ChoseAction_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rb_instlMelroLia_ChoseAction.CheckedChanged
        If rb_instlMelroLia_ChoseAction.Checked Then
            'opcja update wlaczona jest wylacznie jesli zadna z poprzednich instalacji nie jest uzywana przez uzytkownika
            If CSByte(glbPrevInstalInfo(1) + glbPrevInstalInfo(2)) = 0 Then

                rb_updateMelroLia_choseAction.Enabled = True
                lbl_updateMelroLia_choseAction.ForeColor = Color.Black

                cb_saveCnfFile_choseAction.Enabled = True
                lbl_saveCnfFile_choseAction.ForeColor = Color.Black

            End If

            rb_cleanInstal_choseAction.Enabled = True
            lbl_cleanInstal_choseAction.ForeColor = Color.Black

        Else

            'wyszarz opcje które sa obecnie wyłączone
            rb_updateMelroLia_choseAction.Enabled = False
            lbl_updateMelroLia_choseAction.ForeColor = Color.DarkGray

            cb_saveCnfFile_choseAction.Enabled = False
            lbl_saveCnfFile_choseAction.ForeColor = Color.DarkGray

            rb_cleanInstal_choseAction.Enabled = False
            lbl_cleanInstal_choseAction.ForeColor = Color.DarkGray

        End If


    End Sub
    'zmiana checked/unchecked jesli kliknieto w label
    Private Sub checkObjStatus(objToChange)
        ' Uses late binding so one handler serves both check boxes and radio buttons. Clicking the
        ' label of a disabled control does nothing. A ticked check box is unticked, while a ticked
        ' radio button stays ticked, as a radio button does when clicked directly.
        If objToChange.Enabled Then
            If objToChange.Checked = False Then
                objToChange.Checked = True
            Else
                If objToChange.GetType.Name = "CheckBox" Then
                    objToChange.Checked = False
                End If
            End If
        End If
    End Sub
    'zmien kolor elementow jesli disabled lub enabled.
    Private Sub changeObjStatus(objToChange, status)
        'jesli ma byc wylaczony
        If status = False Then
            ' Only the colour changes here. The caller enables or disables the paired control
            ' itself.
            objToChange.ForeColor = Color.DarkGray
        Else
            objToChange.ForeColor = Color.Black
        End If
    End Sub

    Private Sub btn_ChoseAction_Prev_Click(sender As System.Object, e As System.EventArgs) Handles btn_ChoseAction_Prev.Click
        selectNewTab(glbTabOrderSelectArr, "PREV")
    End Sub

End Class
