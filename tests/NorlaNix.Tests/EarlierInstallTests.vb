Imports Microsoft.Win32

''' <summary>A second run over an earlier install: update, clean install, rebinding, nothing, a locked folder.</summary>
<Collection("wizard")>
Public Class EarlierInstallTests
    ''' <summary>
    ''' This and target are fresh folders per test instance. Every CAD goes under cads, and the
    ''' first install goes into target.
    ''' </summary>
    Private ReadOnly cads As String = NewFolder()
    Private ReadOnly target As String = NewFolder()
    ''' <summary>
    ''' Set in the constructor to target\MelroLia Pack, the folder the first install is expected to
    ''' create. Installed and Backups build paths from it.
    ''' </summary>
    Private ReadOnly pack As String

    ''' <summary>
    ''' Each test starts from a finished install. The registry is cleared and one AutoCAD 2020 is
    ''' registered, then a run installs both modules into target and must end on the extras page.
    ''' </summary>
    Public Sub New()
        ClearRegistry()
        RegisterCad("AutoCAD", "2020", cads)
        pack = Path.Combine(target, "MelroLia Pack")
        ' The first install: module 3, both modules, into target.
        Run("3", NewPackage(),
            Sub(w)
                PickInstallFolder(w, target)
                w.btn_setFldr_Next.PerformClick()
                w.cb_WarAn_choosePack.Checked = True
                w.cb_GeekOn_choosePack.Checked = True
                w.btn_choosePack_Next.PerformClick()
                w.btn_setCnfData_Next.PerformClick()
                w.btn_Confirm_Next.PerformClick()
                Assert.Equal("TabAddExtApps", Page(w))
            End Sub)
        ' Answer is cleared so that each test starts with no dialog answer set.
        Answer = Nothing
    End Sub

    ''' <summary>
    ''' Joins pack with the given parts. For example, Installed("GekOn", "konfig") gives
    ''' pack\GekOn\konfig.
    ''' </summary>
    Private Function Installed(ParamArray parts As String()) As String
        Return Path.Combine({pack}.Concat(parts).ToArray())
    End Function

    ''' <summary>
    ''' Lists the subfolders of folder\backup. Directory.GetDirectories throws if that backup folder
    ''' does not exist, so a call also fails a test in which no backup was made.
    ''' </summary>
    Private Shared Function Backups(folder As String) As String()
        Return Directory.GetDirectories(Path.Combine(folder, "backup"))
    End Function

    <Fact>
    Public Sub UpdateKeepingTheConfigurationThenRebinding()
        Dim warAnConfig As String = Installed("oldWarAn", "konfig", "WarAn-Config.txt")
        ' Scale 250 is a user value the update must keep, as the asserts below show. The
        ' "WARAN-13" text is changed too, but the layer line must come back as "WARAN-13"
        ' afterwards.
        File.WriteAllText(warAnConfig, File.ReadAllText(warAnConfig).Replace("WarAnCnf-Scale 100", "WarAnCnf-Scale 250").Replace("WARAN-13", "OLD"))
        Dim gekOnConfig As String = Installed("GekOn", "konfig", "GekOn-Config.txt")
        ' The same check for GekOn: scale 75 must be kept, and the paper line must return to "A3".
        File.WriteAllText(gekOnConfig, File.ReadAllText(gekOnConfig).Replace("GKNcnf>scale 50", "GKNcnf>scale 75").Replace("""A3""", """A0"""))
        ' A user file under its old name is merged into the new one; one under its new name is taken whole.
        File.Delete(Installed("oldWarAn", "konfig", "WarAn-starSchemaAlterBlocks.txt"))
        File.WriteAllText(Installed("oldWarAn", "konfig", "bloki_SSW.txt"), "MOJ_BLOK;wpis użytkownika" & vbCrLf)
        File.WriteAllText(Installed("oldWarAn", "konfig", "WarAn-typeDescrInfo.txt"), "MOJ_TYP;opis" & vbCrLf)
        ' A user file added in its own subfolder must still exist after the update.
        Directory.CreateDirectory(Installed("GekOn", "qAddOns"))
        File.WriteAllText(Installed("GekOn", "qAddOns", "moj.lsp"), "(princ)")

        Dim pkg As String = NewPackage()
        Run("3", pkg,
            Sub(w)
                AcceptLicence(w)
                ' Because an earlier install is found, the licence leads to the action page
                ' instead of the CAD pages.
                Assert.Equal("TabChoseAction", Page(w))
                Assert.Equal(Pl("String121") & vbNewLine & "▪ PDFCreator [1.7.3], " & Pl("String91") & "." & vbNewLine & Pl("String13"), w.lbl_addExtApps_ChoseAction.Text)
                w.btn_addExtApps_ChoseAction.PerformClick()
                Assert.Equal(Pl("String20") & " WarAn i GekOn", w.lbl_updateMelroLia_choseAction.Text)
                Assert.True(w.rb_updateMelroLia_choseAction.Enabled)
                ' Keeping the configuration is ticked by default. The two label clicks untick and
                ' re-tick it, so the update runs with it ticked.
                Assert.True(w.cb_saveCnfFile_choseAction.Checked)
                ClickOn(w.lbl_saveCnfFile_choseAction)
                Assert.False(w.cb_saveCnfFile_choseAction.Checked)
                ClickOn(w.lbl_saveCnfFile_choseAction)
                ' The update goes from the action page straight to the summary, passing no CAD,
                ' folder or pack page.
                w.btn_ChoseAction_Next.PerformClick()
                Assert.Equal("TabConfirm", Page(w))
                w.btn_Confirm_Next.PerformClick()
                Assert.Equal("TabAddExtApps", Page(w))
            End Sub)

        ' The log is read only after a half-second wait, because it appears after the last click
        ' has returned.
        Threading.Thread.Sleep(500)
        Assert.Equal("started with: pl-PL", File.ReadAllText(Path.Combine(pkg, "extApps-Installer.log")).Trim())
        ' Assert.Single checks that there is exactly one backup folder and returns it.
        Dim backup As String = Assert.Single(Backups(pack))
        Assert.True(File.Exists(Path.Combine(backup, "oldWarAn", "konfig", "bloki_SSW.txt")))
        Dim warAn As String() = File.ReadAllLines(warAnConfig)
        Assert.Contains("(setq WarAnCnf-Scale 250)", warAn)
        Assert.Contains("(setq WarAnCnf-Layer ""WARAN-13"")", warAn)
        Dim gekOn As String() = File.ReadAllLines(gekOnConfig)
        Assert.Contains("(setq GKNcnf>scale 75)", gekOn)
        Assert.Contains("(setq GKNcnf>paper ""A3"")", gekOn)
        Dim blocks As String() = File.ReadAllLines(Installed("oldWarAn", "konfig", "WarAn-starSchemaAlterBlocks.txt"))
        ' The first three lines are skipped and blank lines dropped. What remains must be the
        ' separator and then the user's line, taken over from the file under its old name.
        Assert.Equal({";; ---------------", "MOJ_BLOK;wpis użytkownika"}, blocks.Skip(3).Where(Function(l) l <> "").ToArray())
        ' The file kept under its new name must hold only the user's text.
        Assert.Equal("MOJ_TYP;opis", File.ReadAllText(Installed("oldWarAn", "konfig", "WarAn-typeDescrInfo.txt")).Trim())
        Assert.True(File.Exists(Installed("GekOn", "qAddOns", "moj.lsp")))
        Assert.Equal(target & "\MelroLia Pack", CStr(Registry.GetValue("HKEY_CURRENT_USER\SOFTWARE\MelroLia", "InstallPath", Nothing)))

        ' A third run binds the install to the CAD again.
        Dim startFile As String = Path.Combine(cads, "AutoCAD 2020", "User", "SUPPORT", "acaddoc.lsp")
        ' The start file is deleted and the FirstRun file is overwritten, so the third run's
        ' checks below can only pass if it writes both again.
        File.Delete(startFile)
        File.WriteAllText(Installed("comm", "MelroLia-FirstRun.fas"), "stare")
        Run("3", NewPackage(),
            Sub(w)
                AcceptLicence(w)
                ClickOn(w.lbl_bindToCad_ChoseAction)
                ' Choosing rebinding disables the update option.
                Assert.False(w.rb_updateMelroLia_choseAction.Enabled)
                w.btn_ChoseAction_Next.PerformClick()
                w.btn_oneCAD_Next.PerformClick()
                ' Before a folder is chosen, the page shows a prompt and Next stays off.
                Assert.Equal(Pl("String31"), w.lbl_info1_setFldr.Text)
                Assert.False(w.btn_setFldr_Next.Enabled)
                ' The cads folder holds no installed modules, so it is refused with an error and
                ' Next stays off. Only pack enables Next.
                Answer = Function(f) PickFolder(f, cads)
                w.btn_ChoseFldr_setFldr.PerformClick()
                Assert.Equal(Pl("String67") & vbNewLine & Pl("String68"), w.lbl_errInfo_setFldr.Text)
                Assert.False(w.btn_setFldr_Next.Enabled)
                Answer = Function(f) PickFolder(f, pack)
                w.btn_ChoseFldr_setFldr.PerformClick()
                Assert.True(w.btn_setFldr_Next.Enabled)
                ' A folder without the modules, picked after the install folder, is refused again.
                Answer = Function(f) PickFolder(f, cads)
                w.btn_ChoseFldr_setFldr.PerformClick()
                Assert.False(w.btn_setFldr_Next.Enabled)
                Answer = Function(f) PickFolder(f, pack)
                w.btn_ChoseFldr_setFldr.PerformClick()
                w.btn_setFldr_Next.PerformClick()
                w.cb_WarAn_choosePack.Checked = True
                w.cb_GeekOn_choosePack.Checked = True
                w.btn_choosePack_Next.PerformClick()
                Assert.Equal("TabConfirm", Page(w))
                ' The summary must open with the rebinding heading and name AutoCAD 2020 as the
                ' target CAD.
                Assert.StartsWith(Pl("String34") & vbNewLine & vbNewLine & Pl("String35") & "AutoCAD 2020", w.rtb_treeView_Confirm.Text)
                w.btn_Confirm_Next.PerformClick()
                w.btn_AddExtApps_Next.PerformClick()
                ' The CAD name is followed directly by "em." in the finish text.
                Assert.Equal(Pl("String56") & "AutoCAD 2020em.", w.rtb_main_TabFinish.Text.TrimEnd())
            End Sub)
        ' The rebinding put the start marker back into the deleted file and replaced the
        ' overwritten FirstRun file with one starting with its own header.
        Assert.Contains("[MelroLia START]", File.ReadAllText(startFile))
        Assert.StartsWith(";; MelroLia FirstRun (fas)", File.ReadAllText(Installed("comm", "MelroLia-FirstRun.fas")))
    End Sub

    <Fact>
    Public Sub UpdateAfterRebindingBacksUpTheFolderInPlace()
        ' A rebinding run that picks pack as the install folder comes first. The update run after
        ' it must then back up pack inside itself and leave no "_test" folder in target.
        Run("3", NewPackage(),
            Sub(w)
                AcceptLicence(w)
                ClickOn(w.lbl_bindToCad_ChoseAction)
                w.btn_ChoseAction_Next.PerformClick()
                w.btn_oneCAD_Next.PerformClick()
                Answer = Function(f) PickFolder(f, pack)
                w.btn_ChoseFldr_setFldr.PerformClick()
                w.btn_setFldr_Next.PerformClick()
                w.cb_WarAn_choosePack.Checked = True
                w.cb_GeekOn_choosePack.Checked = True
                w.btn_choosePack_Next.PerformClick()
                w.btn_Confirm_Next.PerformClick()
                Assert.Equal("TabAddExtApps", Page(w))
            End Sub)
        Answer = Nothing
        Run("3", NewPackage(),
            Sub(w)
                AcceptLicence(w)
                ' After the rebinding run, update is the preselected action.
                Assert.True(w.rb_updateMelroLia_choseAction.Checked)
                w.btn_ChoseAction_Next.PerformClick()
                w.btn_Confirm_Next.PerformClick()
                Assert.Equal("TabAddExtApps", Page(w))
            End Sub)
        Assert.True(File.Exists(Path.Combine(Assert.Single(Backups(pack)), "GekOn", "GekOn.lsp")))
        Assert.False(Directory.Exists(Path.Combine(target, "_test")))
        Assert.True(File.Exists(Installed("GekOn", "GekOn.lsp")))
        Assert.Equal(pack, CStr(Registry.GetValue("HKEY_CURRENT_USER\SOFTWARE\MelroLia", "InstallPath", Nothing)))
    End Sub

    <Fact>
    Public Sub UpdateIsGreyedWhenAModuleCannotBeFound()
        ' Deleting one module's configuration file is enough for the wizard to treat the install
        ' as not updatable.
        File.Delete(Installed("GekOn", "konfig", "GekOn-Config.txt"))
        Run("3", NewPackage(),
            Sub(w)
                AcceptLicence(w)
                Assert.Equal("TabChoseAction", Page(w))
                ' Update and keeping the configuration are both disabled, the label is greyed, and
                ' its tooltip gives the three-line reason. Clean install is chosen instead.
                Assert.False(w.rb_updateMelroLia_choseAction.Enabled)
                Assert.False(w.cb_saveCnfFile_choseAction.Enabled)
                Assert.Equal(Drawing.Color.DarkGray, w.lbl_updateMelroLia_choseAction.ForeColor)
                Assert.Equal(Pl("String22") & vbNewLine & Pl("String23") & vbNewLine & Pl("String24"), w.ToolTip1.GetToolTip(w.lbl_updateMelroLia_choseAction))
                Assert.True(w.rb_cleanInstal_choseAction.Checked)
            End Sub)
    End Sub

    <Fact>
    Public Sub CleanInstallMovesTheEarlierFolderToBackup()
        ' The marker text is written into the old configuration so the backup check below can show
        ' the old folder was moved whole.
        File.WriteAllText(Installed("oldWarAn", "konfig", "WarAn-Config.txt"), "zmieniony")
        Run("3", NewPackage(),
            Sub(w)
                AcceptLicence(w)
                ClickOn(w.lbl_cleanInstal_choseAction)
                Assert.False(w.cb_saveCnfFile_choseAction.Enabled)
                w.btn_ChoseAction_Next.PerformClick()
                w.btn_oneCAD_Next.PerformClick()
                ' The folder page proposes the earlier install folder again, and its warning
                ' starts with that folder's name.
                Assert.Equal(target & "\MelroLia Pack", w.dirLbl_setFldr.Text)
                Assert.Equal("MelroLia Pack" & Pl("String71") & vbNewLine & Pl("String72"), w.lbl_errInfo_setFldr.Text)
                w.btn_setFldr_Next.PerformClick()
                ' Only GekOn is ticked. After the clean install, oldWarAn survives only in the
                ' backup.
                w.cb_GeekOn_choosePack.Checked = True
                w.btn_choosePack_Next.PerformClick()
                w.btn_setCnfData_Next.PerformClick()
                w.btn_Confirm_Next.PerformClick()
                Assert.Equal("TabAddExtApps", Page(w))
            End Sub)
        Assert.Equal("zmieniony", File.ReadAllText(Path.Combine(Assert.Single(Backups(pack)), "oldWarAn", "konfig", "WarAn-Config.txt")))
        Assert.True(Directory.Exists(Installed("GekOn")))
        Assert.False(Directory.Exists(Installed("oldWarAn")))
    End Sub

    <Fact>
    Public Sub NeitherInstallNorRebindingFinishesWithNothingInstalled()
        Run("3", NewPackage(),
            Sub(w)
                AcceptLicence(w)
                ' Unticking install while rebinding is not chosen makes Next go straight to the
                ' finish page.
                w.rb_instlMelroLia_ChoseAction.Checked = False
                w.btn_ChoseAction_Next.PerformClick()
                Assert.Equal("TabFinish", Page(w))
                Assert.Equal(Pl("String49"), w.rtb_main_TabFinish.Text.TrimEnd())
                Assert.Equal(Pl("String50"), w.lbl_info1_TabFinish.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub LockedFolderAsksToRetryAndWarnsBeforeAborting()
        ' The folder pack_test is created before the run so that the move of the install folder
        ' stops and frmMoveDirErr opens.
        Dim blocker As String = pack & "_test"
        Directory.CreateDirectory(blocker)
        Dim dialogs As New List(Of String)
        ' Only frmMoveDirErr is handled; other forms get False. The handler records the folder
        ' label and presses abort once to record the warning. It then removes the blocker and
        ' presses retry, so the install can go on.
        Answer = Function(f)
                     Dim err = TryCast(f, frmMoveDirErr)
                     If err Is Nothing Then Return False
                     dialogs.Add(err.lbl_dirNaz_errFrm.Text)
                     err.btn_Exit_errFrm.PerformClick()
                     dialogs.Add(err.lbl_info_errFrm.Text)
                     Directory.Delete(blocker)
                     err.btn_PONOW_errFrm.PerformClick()
                     Return True
                 End Function
        Run("3", NewPackage(),
            Sub(w)
                AcceptLicence(w)
                w.btn_ChoseAction_Next.PerformClick()
                w.btn_Confirm_Next.PerformClick()
                Assert.Equal("TabAddExtApps", Page(w))
            End Sub)
        ' Exactly two texts are expected. The dialog names the locked folder, and the first press
        ' of abort only shows the warning instead of closing.
        Assert.Equal({Pl("String75") & vbCrLf & "  " & target & "\MelroLia Pack", "Powtórne kliknięcie PRZERWIJ INSTALACJĘ spowoduje zamknięcie Instalatora."}, dialogs)
        ' Assert.Single fails if the retried move left no backup or more than one.
        Assert.Single(Backups(pack))
    End Sub
End Class
