' Fills each tab of a step-by-step installer form with text from the Statements resources, and
' shows, hides, enables or colours its controls from global state set elsewhere
' (glbWhichModuleToInstall, glbPrevInstalInfo, GLBisPdfAtomsInstalled, glbIsMelroLiaToInstall,
' glbIsMelroLiaToReBound and others). Control flows through one method, tabsInit, which picks a
' branch by tab name. The folder tabs also compute paths and store them in glbFullInstallFldrPath
' and glbFullCnfFldrPath, and the confirm tab reads them back. So those tabs must be initialized
' before TabConfirm for its summary to list the folders. Option Compare Text makes every "=", "<>"
' and Like string test in this file case-insensitive, including the match on the tab name.
Option Compare Text

Imports System.IO
Imports Microsoft.Win32

Partial Public Class Form2
  Inherits Form

#Region "START inicjalizacja poszczególnych tabów programu"
  ''' <summary>
  ''' TabName has no declared type, so it arrives as Object and is matched by text against the Case
  ''' labels. A name that matches no label falls into the empty Case Else and changes nothing.
  ''' </summary>
  Private Sub tabsInit(ByVal TabName)

    ' instalModul holds the module phrase appended to several labels below. Any
    ' glbWhichModuleToInstall value outside 1 to 3 leaves it empty, so those labels get just their
    ' base text.
    Dim instalModul As String = ""
    Select Case True
      Case (glbWhichModuleToInstall = 1) : instalModul = My.Resources.Statements.String127
      Case (glbWhichModuleToInstall = 2) : instalModul = My.Resources.Statements.String128
      Case (glbWhichModuleToInstall = 3) : instalModul = My.Resources.Statements.String129
    End Select

    Select Case TabName
      Case "Tab_0_Intro"
        ' The test needs the exact suffix with its leading space. Under text comparison a value of
        ' " beta" matches as well.
        If glbIsBetaInstalation = " BETA" Then
          lbl_tabIntro_ErInfo.Visible = True
          lbl_tabIntro_tlo.Visible = True
          pb_tabIntro_Sign.Visible = True
          lbl_tabIntro_ErInfo.BringToFront()
        End If
        lbl_Intro_top.Text = My.Resources.Statements.lblIntro
        lbl_main_Intro.Text = My.Resources.Statements.String98
        ' The same module phrase is appended to both the main and the top label, after each has
        ' been given its base text.
        lbl_main_Intro.Text += instalModul
        lbl_Intro_top.Text += instalModul

        ' The test-release notice simply follows GLBtestReleaseTrg. It is shown when that flag is
        ' True and hidden otherwise, on every visit.
        t_testInfo_intro.Visible = GLBtestReleaseTrg
        btn_Intro_Next.Text = My.Resources.Statements.String93
        lbl_intro_1.Text = instalModul + My.Resources.Statements.String96
        ' Gives keyboard focus to the Next button each time the intro tab is set up.
        btn_Intro_Next.Focus()

      Case "Tab_1_Lic"
        lbl_Lic_top.ForeColor = Color.White
        lbl_Lic_top.Text = My.Resources.Statements.lblLic
        lbl_lic_2.Text = My.Resources.Statements.String102
        rb_lic_accept.Text = My.Resources.Statements.String103
        rb_lic_NoAccept.Text = My.Resources.Statements.String104
        ' The RTF wrap width is scaled by glbDX, like the other layout numbers in this file. With
        ' glbDX at 1.5, for example, the margin is 660.
        rtb_licStr.RightMargin = 440 * glbDX
        ' Only a culture name of exactly pl-PL (case aside) selects the first licence text. Every
        ' other culture gets the second one.
        If System.Threading.Thread.CurrentThread.CurrentCulture.Name = "pl-PL" Then
          rtb_licStr.Rtf = My.Resources.GekOn_Licence_PL
        Else
          rtb_licStr.Rtf = My.Resources.MelroLia_Licence_EN
        End If
        btn_lic_Prev.Text = My.Resources.Statements.String92
        btn_lic_next.Text = My.Resources.Statements.String93

      Case "TabChoseAction"
        btn_ChoseAction_Prev.Text = My.Resources.Statements.String92
        btn_ChoseAction_Next.Text = My.Resources.Statements.String93
        rtb_main_ChoseAction.ForeColor = Color.White
        rtb_main_ChoseAction.Text = My.Resources.Statements.String100
        lbl_info1_ChoseAction.Text = My.Resources.Statements.String101
        lbl_bindToCad_ChoseAction.Text = My.Resources.Statements.String2 + vbNewLine + My.Resources.Statements.String3
        lbl_instlMelroLia_ChoseAction.Text = My.Resources.Statements.String1 + glbIsBetaInstalation
        lbl_updateMelroLia_choseAction.Text = My.Resources.Statements.String105
        ToolTip1.SetToolTip(lbl_updateMelroLia_choseAction, My.Resources.Statements.String122)
        lbl_saveCnfFile_choseAction.Text = My.Resources.Statements.String106
        lbl_cleanInstal_choseAction.Text = My.Resources.Statements.String107
        ToolTip1.SetToolTip(lbl_cleanInstal_choseAction, My.Resources.Statements.String123)
        lbl_addExtApps_ChoseAction.Text = My.Resources.Statements.String108

        ' Writes the component flag and its explanation to the debug output before the flag is
        ' interpreted below.
        addDebugStr(dbgForm, vbNewLine + My.Resources.Statements.String4)
        addDebugStr(dbgForm, "GLBisPdfAtomsInstalled: ")
        addDebugStr(dbgForm, vbTab + My.Resources.Statements.String5)
        addDebugStr(dbgForm, vbTab + My.Resources.Statements.String6)
        addDebugStr(dbgForm, vbTab + My.Resources.Statements.String7 + GLBisPdfAtomsInstalled)

        Dim tektAddExtApps = ""
        ' GLBisPdfAtomsInstalled is read as a two-character flag, with a "1" in a position meaning
        ' that component is present. For "10" only the second name is listed, and for "00" both
        ' are, joined by ", ". A value that is not two characters long, such as "1", matches
        ' neither pattern, so both names are listed.
        If GLBisPdfAtomsInstalled <> "11" Then
          Dim programsList = ""
          If Not GLBisPdfAtomsInstalled Like "1?" Then programsList = "PDFCreator [1.7.3]"
          If Not GLBisPdfAtomsInstalled Like "?1" Then
            If programsList <> "" Then programsList += ", "
            programsList += My.Resources.Statements.String91
          End If
          tektAddExtApps = My.Resources.Statements.String8 + vbNewLine + My.Resources.Statements.String9
          lbl_addExtApps_ChoseAction.ForeColor = Color.Red
          lbl_addExtApps_ChoseAction.Text = My.Resources.Statements.String121 + vbNewLine + "▪ " + programsList + "." + vbNewLine + My.Resources.Statements.String13
        Else
          tektAddExtApps = My.Resources.Statements.String14 + vbNewLine + My.Resources.Statements.String15
          ' Only this branch renames the button. The other branch leaves the text it already had.
          btn_addExtApps_ChoseAction.Text = "UPDATE"
          ToolTip1.SetToolTip(btn_addExtApps_ChoseAction, (My.Resources.Statements.String14) + vbNewLine + My.Resources.Statements.String16)
        End If

        ' A zero in element 0 hides every option that acts on an earlier installation. The update
        ' radio button is also unchecked, so no hidden choice stays selected.
        If glbPrevInstalInfo(0) = 0 Then
          btn_addExtApps_ChoseAction.Visible = False
          lbl_addExtApps_ChoseAction.Visible = False
          rtb_main_ChoseAction.Text = My.Resources.Statements.String19
          lbl_updateMelroLia_choseAction.Visible = False
          rb_updateMelroLia_choseAction.Visible = False
          rb_updateMelroLia_choseAction.Checked = False
          lbl_saveCnfFile_choseAction.Visible = False
          cb_saveCnfFile_choseAction.Visible = False
          lbl_cleanInstal_choseAction.Visible = False
          rb_cleanInstal_choseAction.Visible = False
        Else
          ' Module 2 never shows the external-components button or label. The other modules show
          ' them whenever element 0 is non-zero.
          If glbWhichModuleToInstall <> 2 Then
            btn_addExtApps_ChoseAction.Visible = True
            lbl_addExtApps_ChoseAction.Visible = True
          Else
            btn_addExtApps_ChoseAction.Visible = False
            lbl_addExtApps_ChoseAction.Visible = False
          End If
          Dim instalN_Txt = ""
          ' Element 0 values 1, 2 and 3 pick the module names for the labels. Any other non-zero
          ' value leaves instalN_Txt empty.
          Select Case True
            Case (glbPrevInstalInfo(0) = 1) : instalN_Txt = "WarAn"
            Case (glbPrevInstalInfo(0) = 2) : instalN_Txt = "GekOn"
            Case (glbPrevInstalInfo(0) = 3) : instalN_Txt = "WarAn i GekOn"
          End Select

          ' When elements 1 and 2 sum to zero, update and keep-config are offered, and keep-config
          ' is pre-checked. Otherwise both are greyed out with an explanatory tooltip and clean
          ' install is forced on. For example, (x,0,0) enables them while (x,1,0) disables them.
          If (glbPrevInstalInfo(1) + glbPrevInstalInfo(2)) = 0 Then
            lbl_updateMelroLia_choseAction.Text = My.Resources.Statements.String20 + " " + instalN_Txt + ""
            lbl_saveCnfFile_choseAction.Text = My.Resources.Statements.String21 + " " + instalN_Txt + ""
            cb_saveCnfFile_choseAction.Checked = True
          Else
            rb_updateMelroLia_choseAction.Enabled = False
            lbl_updateMelroLia_choseAction.ForeColor = Color.DarkGray
            ToolTip1.SetToolTip(lbl_updateMelroLia_choseAction, My.Resources.Statements.String22 + vbNewLine + My.Resources.Statements.String23 + vbNewLine + My.Resources.Statements.String24)

            cb_saveCnfFile_choseAction.Enabled = False
            lbl_saveCnfFile_choseAction.ForeColor = Color.DarkGray
            ToolTip1.SetToolTip(lbl_saveCnfFile_choseAction, My.Resources.Statements.String22 + vbNewLine + My.Resources.Statements.String25 + vbNewLine + My.Resources.Statements.String24)

            rb_cleanInstal_choseAction.Checked = True
          End If

        End If
        ' The button tooltip is set last, from whichever text the component branch above chose,
        ' whether or not the button is visible.
        ToolTip1.SetToolTip(btn_addExtApps_ChoseAction, tektAddExtApps)

        addDebugStr(dbgForm, "-----------------------------")

      Case "TabOneCAD"
        btn_oneCAD_Prev.Text = My.Resources.Statements.String92
        btn_oneCAD_Next.Text = My.Resources.Statements.String93
        rtb_main_oneCAD.ForeColor = Color.White
        rtb_main_oneCAD.Text = My.Resources.Statements.String109
        ' The acVer text is placed right after String26, so its span starts at String26's length.
        ' With String26 20 characters long and acVer 4, the first selection covers positions 20 to
        ' 23.
        Dim acVerLen As Integer = acVer.Length
        Dim newFont As Font = New Font("Arial", 14, FontStyle.Bold, GraphicsUnit.Point)
        rtb_info1_oneCAD.Text = My.Resources.Statements.String26 + acVer + vbNewLine + My.Resources.Statements.String27
        rtb_info1_oneCAD.Select((My.Resources.Statements.String26).Length, acVerLen)
        rtb_info1_oneCAD.SelectionFont = newFont : rtb_info1_oneCAD.SelectionColor = Color.Red
        ' The second selection starts right after acVer and spans 12 characters: the two-character
        ' newline plus the first 10 characters of String27. In the example above that is positions
        ' 24 to 35. Both spans get the same bold red font.
        rtb_info1_oneCAD.Select((My.Resources.Statements.String26).Length + acVerLen, 12)
        rtb_info1_oneCAD.SelectionFont = newFont : rtb_info1_oneCAD.SelectionColor = Color.Red

      Case "TabNoCAD"
        ' The two close-related labels are placed by hand, with their design coordinates
        ' multiplied by the glbDX and glbDY scale factors.
        lbl_errInfo_3_Close_noResize.Location = New Point(135 * glbDX, 3 * glbDY)
        lbl_errInfo_4_Close_noResize.Location = New Point(225 * glbDX, 7 * glbDY)
        btn_errInfo_Close.Text = My.Resources.Statements.String94
        lbl_errInfo_3_Close_noResize.Text = My.Resources.Statements.String94
        rtb_main_errInfo.ForeColor = Color.White
        rtb_main_errInfo.Text = My.Resources.Statements.String110
        lbl_mainRed_errInfo.Text = My.Resources.Statements.String131
        rtb_info1_errInfo.Text = My.Resources.Statements.String79
        rtb_info2_errInfo.Text = My.Resources.Statements.String80
        lbl_manualInstInfo.Text = My.Resources.Statements.String130
        lbl_info3_errInfo.Text = My.Resources.Statements.String81
        Label3.Text = My.Resources.Statements.String82
        lbl_errInfo_4_Close_noResize.Text = My.Resources.Statements.String85

      Case "TabTwoCAD"
        btn_twoCAD_Prev.Text = My.Resources.Statements.String92
        btn_twoCAD_Next.Text = My.Resources.Statements.String93
        rtb_errInfo_twoCAD.Text = My.Resources.Statements.String97
        lbl_main_twoCAD.ForeColor = Color.White
        lbl_main_twoCAD.Text = My.Resources.Statements.String109
        lbl_info1_twoCAD.Text = My.Resources.Statements.String111

        Dim cbState As Control()
        Dim lblState As Control()

        ' There is one visible label and checkbox per entry of glbCorrCadArr, found by name with a
        ' search of all child controls. Index 0 uses lbl_cad0_twoCAD and cb_cad0_twoCAD. A control
        ' of that name must exist for every index, because element 0 of the Find result is used
        ' unchecked. An empty array (UBound -1) runs no iterations.
        For i = 0 To UBound(glbCorrCadArr)
          lblState = Me.Controls.Find("lbl_cad" + i.ToString + "_twoCAD", True)
          ' glbCorrCadArr holds indexes into glbCadProductNameArr, so the label shows a product
          ' name rather than the raw number.
          lblState(0).Text = glbCadProductNameArr(glbCorrCadArr(i))
          lblState(0).Visible = True
          cbState = Me.Controls.Find("cb_cad" + i.ToString + "_twoCAD", True)
          cbState(0).Visible = True

        Next

      ' Reuses the same error-page controls as TabNoCAD, with a different red heading.
      ' GLBaidCadErrInfo is inserted between two fixed lines.
      Case "TabErrFldrInfo"
        rtb_main_errInfo.ForeColor = Color.White
        rtb_main_errInfo.Text = My.Resources.Statements.String110
        lbl_mainRed_errInfo.Text = My.Resources.Statements.String28
        rtb_info1_errInfo.Text = My.Resources.Statements.String29 + vbNewLine + GLBaidCadErrInfo
        rtb_info1_errInfo.Text += vbNewLine + My.Resources.Statements.String30
        btn_errInfo_Close.Text = My.Resources.Statements.String94

      Case "TabSetFldr"
        btn_setFldr_Prev.Text = My.Resources.Statements.String92
        btn_setFldr_Next.Text = My.Resources.Statements.String93
        rtb_main_setFldr.ForeColor = Color.White
        rtb_main_setFldr.Text = My.Resources.Statements.String112
        lbl_info1_setFldr.Text = My.Resources.Statements.String114
        lbl_2_3.Text = My.Resources.Statements.String113
        btn_ChoseFldr_setFldr.Text = My.Resources.Statements.String115

        addDebugStr(dbgForm, vbNewLine & vbNewLine + "--------------- inicjalizacja TabSetFldr")
        Dim ACDmainPath As String = ""
        Dim isEnableNext As Boolean = True
        Dim reinstalMelroLiaName As String = "MelroLia Pack" + glbIsBetaInstalation
        ' Rebinding mode replaces the info text, clears the folder name passed to the check, and
        ' disables Next. An already chosen folder re-enables Next just below, because that test
        ' runs afterwards.
        If (glbIsMelroLiaToReBound = True) Then
          lbl_info1_setFldr.Text = My.Resources.Statements.String31
          isEnableNext = False
          reinstalMelroLiaName = ""
          btn_setFldr_Next.Enabled = False
        End If

        ' Once GLBinstallFldrPath is set, the path is not recomputed. glbFullInstallFldrPath and
        ' the label keep their earlier values, so going back to this tab keeps the user's choice.
        If Not IsNothing(GLBinstallFldrPath) Then 'wybrano i/lub zainstalowano
          btn_setFldr_Next.Enabled = True
        Else 'jeżeli wczesniej nie istaniał wybór i/lub nie został zainstalowany
          If glbIsMelroLiaToReBound = True Then 'co nie powinno nastapic - dla tego montaz info bladu
            ' Rebinding with no folder chosen only shows String32 in the path label. No default
            ' path is computed.
            dirLbl_setFldr.Text = My.Resources.Statements.String32
          Else
            ' The earlier location is read from the registry only when elements 1 and 2 of
            ' glbPrevInstalInfo sum to zero. GetDirectoryName strips the last part, so
            ' "C:\A\B\c.dll" gives "C:\A\B". A missing value stays Nothing.
            If (glbPrevInstalInfo(1) + glbPrevInstalInfo(2)) = 0 Then
              ACDmainPath = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\SOFTWARE\MelroLia", GLBverRegPathLst(2), Nothing)
              ACDmainPath = IO.Path.GetDirectoryName(ACDmainPath)
            End If
            ' A missing registry value, or a root such as "C:\" whose directory name is Nothing,
            ' falls back to the user's application-data folder.
            If ACDmainPath Is Nothing Then
              ACDmainPath = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)
            End If

            ' A bare file name yields an empty directory name, which is not Nothing, so the
            ' empty-string test catches it and falls back to "c:".
            If ACDmainPath Is Nothing Or ACDmainPath = "" Then
              ACDmainPath = "c:"
            End If

            ' The shown path is the base folder plus the fixed folder name and the beta suffix. A
            ' base of "c:" gives "c:\MelroLia Pack" with the suffix appended.
            dirLbl_setFldr.Text = ACDmainPath + "\MelroLia Pack" + glbIsBetaInstalation
            addDebugStr(dbgForm, vbTab + "zmienna ACDmainPath: " + ACDmainPath)
            addDebugStr(dbgForm, vbTab + "dirLbl_setFldr.Text: " + dirLbl_setFldr.Text)
            ' The check receives the base folder, the expected folder name and the controls to
            ' update. setFldrErrInfo is read right after it to decide whether an error is shown.
            Call checkIsChosenFldrCorrect(ACDmainPath, reinstalMelroLiaName, GLBinstallFldrPath, setFldrErrInfo, GLBnewExistFldrName, lbl_errInfo_setFldr, pb_errImg_setFldr, lbl_tlo_setFldr, btn_setFldr_Next, isEnableNext)
            ' The displayed text is saved for TabConfirm, which lists it as the installation
            ' folder.
            glbFullInstallFldrPath = dirLbl_setFldr.Text
          End If
        End If


        ' The error area is cleared first, so an error from an earlier visit disappears when
        ' setFldrErrInfo is now Nothing. An empty but non-Nothing message still shows the icon and
        ' the background.
        lbl_errInfo_setFldr.Text = ""
        pb_errImg_setFldr.Visible = False
        lbl_tlo_setFldr.Visible = False
        If setFldrErrInfo IsNot Nothing Then
          lbl_errInfo_setFldr.Text = setFldrErrInfo
          pb_errImg_setFldr.Visible = True
          lbl_tlo_setFldr.Visible = True
          Me.lbl_errInfo_setFldr.BringToFront()
        End If

      Case "TabChoosePack"
        btn_choosePack_Prev.Text = My.Resources.Statements.String92
        btn_choosePack_Next.Text = My.Resources.Statements.String93
        rtb_main_choosePack.ForeColor = Color.White
        ' The version labels are rebuilt on every visit. The checkbox states are not touched, so
        ' earlier ticks survive going back and forth.
        cb_WarAn_choosePack.Text = "WarAn: " & melroLiaModulVer(0) + ""
        cb_GeekOn_choosePack.Text = "GekOn: " & melroLiaModulVer(1) + ""

        ' The warning text appears only when neither module box is ticked. The second error line
        ' is always cleared.
        If Not cb_WarAn_choosePack.Checked And Not cb_GeekOn_choosePack.Checked Then
          rtb_errInfo1_choosePack.Text = My.Resources.Statements.String33
        Else
          rtb_errInfo1_choosePack.Text = ""
        End If
        rtb_errInfo2_choosePack.Text = ""

      Case "TabSetCnfData"
        btn_setCnfData_Prev.Text = My.Resources.Statements.String92
        btn_setCnfData_Next.Text = My.Resources.Statements.String93
        rtb_main_setCnfData.ForeColor = Color.White
        rtb_main_setCnfData.Text = My.Resources.Statements.String116
        lbl_info1_setCnfData.Text = My.Resources.Statements.String99
        lbl_fldr_setCnfData.Text = My.Resources.Statements.String87 + instalModul + ":"
        btn_setFlrd_setCnfData.Text = My.Resources.Statements.String115
        'jeżeli ręcznie wybrano i potwierdzono ścierzkę
        If Not IsNothing(GLBsetCnfFldrPath) Then
          btn_setCnfData_Next.Enabled = True
        Else ' jeżeli nie wybrano ręcznie
          ' If no earlier configuration path is registered, the folder picked on TabSetFldr is
          ' used. That tab therefore needs to set GLBinstallFldrPath first.
          Dim pathZrejestr As String = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\SOFTWARE\MelroLia", GLBverRegPathLst(3), Nothing)
          If pathZrejestr Is Nothing Then 'jeżeli nie istnieje wcześniejsza instalacja
            pathZrejestr = GLBinstallFldrPath
          Else
            pathZrejestr = IO.Path.GetDirectoryName(pathZrejestr)
          End If
          ' Collapses a doubled separator, e.g. a root "D:\" gives "D:\\AidCADout", which becomes
          ' "D:\AidCADout". The first character is kept out of it, so a network path keeps its "\\".
          lbl_fldrPath_setCnfData.Text = Mid(pathZrejestr, 1, 1) + Replace(Mid(pathZrejestr, 2) + "\AidCADout", "\\", "\")
          ' The check gets the parent folder, not the label text. It is given False for enabling
          ' Next, unlike the TabSetFldr call, which passes isEnableNext.
          Call checkIsChosenFldrCorrect(pathZrejestr, "AidCADout", GLBsetCnfFldrPath, GLBsetCnfFldrErrInfo, GLBsetCnfNewFldrName, lbl_errInfo_setCnfData, pb_errPic_setCnfData, lbl_tlo_setCnfData, btn_setCnfData_Next, False)

          ' The shown path is saved for the configuration line of the TabConfirm summary.
          glbFullCnfFldrPath = lbl_fldrPath_setCnfData.Text

        End If
        ' Same reset-then-show pattern as TabSetFldr: the message and icon appear only while
        ' GLBsetCnfFldrErrInfo is not Nothing.
        lbl_errInfo_setCnfData.Text = ""
        pb_errPic_setCnfData.Visible = False
        If Not IsNothing(GLBsetCnfFldrErrInfo) Then
          lbl_errInfo_setCnfData.Text = GLBsetCnfFldrErrInfo
          pb_errPic_setCnfData.Visible = True
          lbl_errInfo_setCnfData.BringToFront()
        End If

      Case "TabConfirm"
        btn_Confirm_Prev.Text = My.Resources.Statements.String92
        btn_Confirm_Next.Text = My.Resources.Statements.String93
        rtb_main_Confirm.ForeColor = Color.White
        rtb_main_Confirm.Text = My.Resources.Statements.String117
        Label2.Text = My.Resources.Statements.String118
        Dim newFont As Font = New Font("Arial", 10, FontStyle.Bold, GraphicsUnit.Point)
        ' Tab stops at 10, 20 and 30 pixels are set for the vbTab indentation used in the summary
        ' below.
        rtb_treeView_Confirm.SelectionTabs = {10, 20, 30}

        rtb_treeView_Confirm.Text = My.Resources.Statements.String34 + vbNewLine + vbNewLine
        Dim textLvl0 As Integer = rtb_treeView_Confirm.Text.Length
        Dim textLvl As Integer = textLvl0
        ' The summary is built section by section. Each section appears only when its data is
        ' present and ends with a blank line, except the last one.
        If (glbIsMelroLiaToReBound = True) Then
          rtb_treeView_Confirm.Text += My.Resources.Statements.String35 + acVer + vbNewLine
          rtb_treeView_Confirm.Text += vbNewLine & vbNewLine
        End If

        If Not IsNothing(glbFullInstallFldrPath) Then
          rtb_treeView_Confirm.Text += My.Resources.Statements.String36 + vbNewLine
          rtb_treeView_Confirm.Text += vbTab + vbTab + glbFullInstallFldrPath
          If Not IsNothing(setFldrErrInfo) Then
            rtb_treeView_Confirm.Text += vbNewLine & vbTab & vbTab & vbTab + My.Resources.Statements.String37
            ' Three tabs are inserted after each newline, so a multi-line error stays indented.
            ' For example, "a" + newline + "b" becomes "a" + newline + three tabs + "b".
            rtb_treeView_Confirm.Text += vbNewLine & vbTab & vbTab & vbTab + Replace(setFldrErrInfo, vbNewLine, vbNewLine & vbTab & vbTab & vbTab)
          End If
          rtb_treeView_Confirm.Text += vbNewLine & vbNewLine
        End If

        If Not IsNothing(acVer) Then
          rtb_treeView_Confirm.Text += My.Resources.Statements.String38
          ' glbForWhichCadDoInstall holds indexes into glbCadProductNameArr. Each one adds one
          ' indented product name.
          For FWhCaD = 0 To UBound(glbForWhichCadDoInstall)
            rtb_treeView_Confirm.Text += vbNewLine + vbTab + vbTab + (glbCadProductNameArr)(glbForWhichCadDoInstall(FWhCaD))
          Next
          rtb_treeView_Confirm.Text += vbNewLine & vbNewLine
        End If

        If isWarAnToInstal Or isGeekOnToInstal Then
          rtb_treeView_Confirm.Text += My.Resources.Statements.String39
          If isWarAnToInstal Then rtb_treeView_Confirm.Text += vbNewLine + vbTab + vbTab + "WarAn"
          If isGeekOnToInstal Then rtb_treeView_Confirm.Text += vbNewLine + vbTab + vbTab + "GekOn"
          rtb_treeView_Confirm.Text += vbNewLine & vbNewLine
        End If

        ' The configuration folder section follows the same pattern as the installation folder
        ' section, including the three-tab indentation of a multi-line error.
        If Not IsNothing(glbFullCnfFldrPath) Then
          rtb_treeView_Confirm.Text += My.Resources.Statements.String40 + instalModul + ":"
          rtb_treeView_Confirm.Text += vbNewLine + vbTab + vbTab + glbFullCnfFldrPath
          If Not IsNothing(GLBsetCnfFldrErrInfo) Then
            rtb_treeView_Confirm.Text += vbNewLine + vbTab + vbTab + vbTab + My.Resources.Statements.String37
            rtb_treeView_Confirm.Text += vbNewLine + vbTab + vbTab + vbTab + Replace(GLBsetCnfFldrErrInfo, vbNewLine, vbNewLine & vbTab & vbTab & vbTab)
          End If
        End If

      ' This case never sets lbl_info1_Instal, so that label keeps any text a previous tab left in
      ' it.
      Case "TabInstall_GeekOn"
        rtb_main_Instal.ForeColor = Color.White
        rtb_main_Instal.Text = My.Resources.Statements.String119
        Dim newFont As Font = New Font("Arial", 12, FontStyle.Bold, GraphicsUnit.Point)
        lbl_info2_Instal.Text = My.Resources.Statements.String89

      ' Shares rtb_main_Instal and its text with the other install tab. It sets both info labels
      ' for its own module.
      Case "TabInstall_WarAn"
        rtb_main_Instal.ForeColor = Color.White
        rtb_main_Instal.Text = My.Resources.Statements.String119
        Dim newFont As Font = New Font("Arial", 12, FontStyle.Bold, GraphicsUnit.Point)
        lbl_info1_Instal.Text = "WarAn"
        lbl_info2_Instal.Text = My.Resources.Statements.String41

      Case "TabAddExtApps"
        lbl_main_AddExtApps.ForeColor = Color.White
        lbl_info1_AddExtApps.Text = My.Resources.Statements.String86

        ' Same two-character "11" test as TabChoseAction. Anything else gets the red
        ' missing-components texts, and "11" gets the green ones.
        If GLBisPdfAtomsInstalled <> "11" Then
          lbl_main_AddExtApps.Text = My.Resources.Statements.String10
          btn_addExtApps_AddExtApps.Text = My.Resources.Statements.String95
          lbl_addExtApps_AddExtApps.Text = My.Resources.Statements.String11 + vbNewLine + My.Resources.Statements.String13
          lbl_addExtApps_AddExtApps.ForeColor = Color.Red
        Else
          lbl_main_AddExtApps.Text = My.Resources.Statements.String120
          btn_addExtApps_AddExtApps.Text = My.Resources.Statements.String17
          lbl_addExtApps_AddExtApps.Text = My.Resources.Statements.String14 + vbNewLine + My.Resources.Statements.String15 + vbNewLine + My.Resources.Statements.String18
          lbl_addExtApps_AddExtApps.ForeColor = Color.ForestGreen
        End If

        ' The clicked flag is reset on every visit, so it reflects only clicks made since this tab
        ' was last set up.
        glbAddExtCompntsClicked = False

        addDebugStr(dbgForm, vbNewLine + "------------------ TabAddExtApps")
        addDebugStr(dbgForm, My.Resources.Statements.String43 + GLBisPdfAtomsInstalled)
        addDebugStr(dbgForm, "-----------------------------")

      Case "TabFinish"
        btn_TabFinish_END_no_restart.Text = My.Resources.Statements.String94
        rtb_main_TabFinish.ForeColor = Color.White
        lbl_info2_TabFinish.Text = ""
        ' After an install, the target products are listed one per bullet, using the same index
        ' lookup as the confirm summary.
        If glbIsMelroLiaToInstall Then 'właśnie instalowano
          rtb_main_TabFinish.Text = My.Resources.Statements.String44
          lbl_info2_TabFinish.Text = My.Resources.Statements.String45
          For FWhCaD = 0 To UBound(glbForWhichCadDoInstall)
            lbl_info2_TabFinish.Text += vbNewLine & "  " + "•" + " " + glbCadProductNameArr(glbForWhichCadDoInstall(FWhCaD))
          Next
          lbl_info2_TabFinish.Text += vbNewLine + My.Resources.Statements.String46 + vbNewLine + My.Resources.Statements.String47 + vbNewLine + vbNewLine + My.Resources.Statements.String48
        End If
        'jeżeli nie zainstalowano   i NIe przebindowano to błąd
        If glbIsMelroLiaToInstall = False And glbIsMelroLiaToReBound = False Then
          ' With neither an install nor a rebinding, the main and info texts are replaced with the
          ' failure texts.
          rtb_main_TabFinish.Text = My.Resources.Statements.String49
          lbl_info1_TabFinish.Text = My.Resources.Statements.String50
          lbl_info2_TabFinish.Text = My.Resources.Statements.String51 + vbNewLine + My.Resources.Statements.String52 + vbNewLine + vbNewLine + My.Resources.Statements.String53
        ElseIf glbIsBetaInstalation <> "" And glbIsMelroLiaToInstall = True Then
          ' The beta notice is shown only after an actual install with a non-empty beta suffix.
          rtb_betaInfo_TabFinish.Visible = True
        End If
        ' The module text follows only an install or a rebinding, so it never hides the failure text.
        If glbIsMelroLiaToInstall Or glbIsMelroLiaToReBound Then
          ' When both modules were chosen, one combined text is used. When neither flag is set,
          ' lbl_info1_TabFinish keeps its earlier text.
          If isWarAnToInstal And isGeekOnToInstal Then
            lbl_info1_TabFinish.Text = My.Resources.Statements.String126
          ElseIf isWarAnToInstal Then
            lbl_info1_TabFinish.Text = My.Resources.Statements.String55
          ElseIf isGeekOnToInstal Then
            lbl_info1_TabFinish.Text = My.Resources.Statements.String54
          End If
        End If

        ' The rebinding texts are applied last, so they replace any main and info2 text set by the
        ' branches above.
        If glbIsMelroLiaToReBound = True Then
          rtb_main_TabFinish.Text = My.Resources.Statements.String56 + acVer + "em."
          lbl_info2_TabFinish.Text = My.Resources.Statements.String57 + acVer + My.Resources.Statements.String58 + vbNewLine + My.Resources.Statements.String59 + vbNewLine + vbNewLine + My.Resources.Statements.String60
        End If
        ' The closing button is enabled at the end of every TabFinish setup, whatever the outcome.
        btn_TabFinish_END_no_restart.Enabled = True
      ' Tab names with no case of their own are accepted and left unchanged.
      Case Else

    End Select
  End Sub

#End Region

End Class
