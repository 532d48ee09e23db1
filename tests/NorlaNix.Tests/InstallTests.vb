Imports Microsoft.Win32

''' <summary>A fresh install through the folder, pack, configuration, summary, install, extras and finish pages.</summary>
<Collection("wizard")>
Public Class InstallTests
    ''' <summary>
    ''' Fresh folders for each test instance: cads holds every registered CAD, and target is the
    ''' folder chosen for the install.
    ''' </summary>
    Private ReadOnly cads As String = NewFolder()
    Private ReadOnly target As String = NewFolder()

    Public Sub New()
        ClearRegistry()
    End Sub

    ''' <summary>
    ''' Reads a value under HKEY_CURRENT_USER. Registry.GetValue gives Nothing for a missing key or
    ''' value, and CStr keeps it Nothing, which the Assert.Null checks rely on.
    ''' </summary>
    Private Shared Function Reg(key As String, name As String) As String
        Return CStr(Registry.GetValue("HKEY_CURRENT_USER\" & key, name, Nothing))
    End Function

    ''' <summary>
    ''' Builds a path inside one registered CAD's folder. For example, CadFile("ZWCAD 2021", "User",
    ''' "AppAutoLoad.app") gives cads\ZWCAD 2021\User\AppAutoLoad.app.
    ''' </summary>
    Private Function CadFile(cad As String, ParamArray parts As String()) As String
        Return Path.Combine({cads, cad}.Concat(parts).ToArray())
    End Function

    <Fact>
    Public Sub Module3InstallsForEachCadProduct()
        ' One version each of four products leads to the page for several CADs. All four rows are
        ' then clicked to tick them.
        RegisterCad("AutoCAD", "2020", cads)
        RegisterCad("BricsCAD", "V20", cads)
        RegisterCad("ZWCAD", "2021", cads)
        RegisterCad("GstarCAD", "2021", cads)
        Dim pkg As String = NewPackage()
        Dim pack As String = target & "\MelroLia Pack"
        Dim output As String = target & "\AidCADout"
        Run("3", pkg,
            Sub(w)
                AcceptLicence(w)
                For Each label In {w.lbl_cad0_twoCAD, w.lbl_cad1_twoCAD, w.lbl_cad2_twoCAD, w.lbl_cad3_twoCAD}
                    ClickOn(label)
                Next
                w.btn_twoCAD_Next.PerformClick()
                ' Choosing target makes the wizard propose target\MelroLia Pack as the install
                ' folder.
                Answer = Function(f) PickFolder(f, target)
                w.btn_ChoseFldr_setFldr.PerformClick()
                Assert.Equal(pack, w.dirLbl_setFldr.Text)
                w.btn_setFldr_Next.PerformClick()

                Assert.Equal("TabChoosePack", Page(w))
                ' With no module ticked, Next is off. Ticking one enables it, and unticking it
                ' again shows a different text from the first one.
                Assert.Equal(Pl("String33"), w.rtb_errInfo1_choosePack.Text)
                Assert.False(w.btn_choosePack_Next.Enabled)
                w.cb_WarAn_choosePack.Checked = True
                Assert.True(w.btn_choosePack_Next.Enabled)
                w.cb_WarAn_choosePack.Checked = False
                Assert.Equal(Pl("String77"), w.rtb_errInfo1_choosePack.Text)
                Assert.False(w.btn_choosePack_Next.Enabled)
                w.cb_WarAn_choosePack.Checked = True
                w.cb_GeekOn_choosePack.Checked = True
                w.btn_choosePack_Next.PerformClick()

                ' The configuration folder is proposed beside the install folder, as
                ' target\AidCADout.
                Assert.Equal(output, w.lbl_fldrPath_setCnfData.Text)
                w.btn_setCnfData_Next.PerformClick()
                Dim summary As String = w.rtb_treeView_Confirm.Text
                ' Each chosen item appears in the summary after two tabs.
                For Each line In {pack, "AutoCAD 2020", "BricsCAD v20", "ZWCAD 2021", "GstarCAD 2021", "WarAn", "GekOn", output}
                    Assert.Contains(vbTab & vbTab & line, summary)
                Next

                w.btn_Confirm_Next.PerformClick()
                Assert.Equal("TabAddExtApps", Page(w))
                Assert.Equal(Pl("String10"), w.lbl_main_AddExtApps.Text)
                w.btn_addExtApps_AddExtApps.PerformClick()
                Assert.Equal("TabFinish", Page(w))
                Assert.Equal(Pl("String126"), w.lbl_info1_TabFinish.Text)
                Assert.Contains("• GstarCAD 2021", w.lbl_info2_TabFinish.Text)
                w.btn_TabFinish_END_no_restart.PerformClick()
                Assert.False(w.Visible)
            End Sub)

        ' The wait gives the extras installer's log time to appear before it is read.
        Threading.Thread.Sleep(500)
        Assert.Equal("started with: pl-PL", File.ReadAllText(Path.Combine(pkg, "extApps-Installer.log")).Trim())
        ' Each product has its own start file name. compiled lists the matching compiled extension
        ' in the same order, so index 1 pairs BricsCAD's on_doc_load.lsp with
        ' MelroLia-FirstRun.des.
        Dim startFiles = {CadFile("AutoCAD 2020", "User", "SUPPORT", "acaddoc.lsp"), CadFile("BricsCAD V20", "User", "SUPPORT", "on_doc_load.lsp"),
                          CadFile("ZWCAD 2021", "User", "SUPPORT", "MelroLiaFirstRun.lsp"), CadFile("GstarCAD 2021", "User", "SUPPORT", "aidcaddoc.lsp")}
        Dim compiled = {"fas", "des", "zel", "fas"}
        For i As Integer = 0 To 3
            Dim lisp As String = File.ReadAllText(startFiles(i))
            ' The start marker must appear exactly once in each start file.
            Assert.Single(Text.RegularExpressions.Regex.Matches(lisp, "\[MelroLia START\]").Cast(Of Object))
            ' Backslashes are doubled because the path sits inside a Lisp string. For example,
            ' C:\x\MelroLia Pack becomes C:\\x\\MelroLia Pack.
            Assert.Contains("(load """ & pack.Replace("\", "\\") & "\\comm\\MelroLia-FirstRun." & compiled(i) & """)", lisp)
            Assert.Contains("(setq #acdpModuleNameLst '(""GekOn"" ""oldWarAn""))", lisp)
        Next
        ' ZWCAD's AppAutoLoad.app must list its start file with forward slashes.
        Assert.Contains(startFiles(2).Replace("\", "/"), File.ReadAllText(CadFile("ZWCAD 2021", "User", "AppAutoLoad.app")))
        Dim startup As String = "Software\Gstarsoft\GstarCAD\2021\en-US\Profiles\Default\Dialogs\Appload\Startup"
        ' GstarCAD loads the start file through one Appload startup entry: 0Startup holds the path
        ' and NumStartup is "1".
        Assert.Equal(CadFile("GstarCAD 2021", "User") & "\SUPPORT\aidcaddoc.lsp", Reg(startup, "0Startup"))
        Assert.Equal("1", Reg(startup, "NumStartup"))

        Dim trusted As String = Reg("Software\Autodesk\AutoCAD\2020\ACAD-1001:409\Profiles\Default\Variables", "TRUSTEDPATHS")
        ' The exact order is expected, with every entry ending in ';', including the last. It runs
        ' from the CAD's User\SUPPORT folder, through pack, comm and each module with its konfig
        ' folder, to the CAD's Lisp folder.
        Assert.Equal(CadFile("AutoCAD 2020", "User") & "\SUPPORT;" & pack & ";" & pack & "\comm;" & pack & "\oldWarAn;" & pack & "\oldWarAn\konfig;" &
                     pack & "\GekOn;" & pack & "\GekOn\konfig;" & CadFile("AutoCAD 2020", "Lisp") & ";", trusted)

        ' Every CAD gets a plotter and a PMP file. ZWCAD's plotter uses the .pc5 extension where
        ' the others use .pc3.
        For Each plotted In {CadFile("AutoCAD 2020", "User", "Plotters", "MelroLia-PDF.pc3"), CadFile("AutoCAD 2020", "User", "Plotters", "PMP Files", "MelroLia-PDF.pmp"),
                             CadFile("BricsCAD V20", "User", "Plotters", "MelroLia-PDF.pc3"), CadFile("BricsCAD V20", "User", "Plotters", "PMP Files", "MelroLia-PDF.pmp"),
                             CadFile("ZWCAD 2021", "User", "Plotters", "MelroLia-PDF.pc5"), CadFile("ZWCAD 2021", "User", "Plotters", "PMP Files", "MelroLia-PDF.pmp"),
                             CadFile("GstarCAD 2021", "User", "Plotters", "MelroLia-PDF.pc3"), CadFile("GstarCAD 2021", "User", "Plotters", "PMP Files", "MelroLia-PDF.pmp")}
            Assert.True(File.Exists(plotted), plotted)
        Next
        Assert.Contains("(zwcad)", File.ReadAllText(CadFile("ZWCAD 2021", "User", "Plotters", "PMP Files", "MelroLia-PDF.pmp")))

        Assert.Equal(pack, Reg("SOFTWARE\MelroLia", "InstallPath"))
        Assert.Equal(output, Reg("SOFTWARE\MelroLia", "WorkingFilePath"))
        ' cadNames holds the count and then each chosen name, all joined by '|'.
        Assert.Equal("4|AutoCAD 2020|BricsCAD v20|ZWCAD 2021|GstarCAD 2021", Reg("SOFTWARE\MelroLia", "cadNames"))
        Assert.Equal("v1.3", Reg("SOFTWARE\MelroLia\oldWarAn", "CurVer"))
        Assert.Equal(pack & "\oldWarAn", Reg("SOFTWARE\MelroLia\oldWarAn", "InstallPath"))
        Assert.Equal("v2.1", Reg("SOFTWARE\MelroLia\GekOn", "CurVer"))
        Assert.Equal(pack & "\GekOn", Reg("SOFTWARE\MelroLia\GekOn", "InstallPath"))

        Dim gekOn As String() = File.ReadAllLines(Path.Combine(target, "MelroLia Pack", "GekOn", "konfig", "GekOn-Config.txt"))
        ' The configuration folder is written with doubled backslashes. WarAn's line must end in
        ' ";_" exactly, because the whole line is matched.
        Assert.Contains("(setq GKNcnf>DriveLeter """ & output.Replace("\", "\\") & """)", gekOn)
        Assert.Contains("(setq GKNcnf>langId ""pl"")", gekOn)
        Assert.Contains("(setq WarAnCnf-DriveLetter """ & output.Replace("\", "\\") & """);_", File.ReadAllLines(Path.Combine(target, "MelroLia Pack", "oldWarAn", "konfig", "WarAn-Config.txt")))
        For Each folder In {"comm", "oldWarAn", "GekOn"}
            Assert.True(Directory.Exists(Path.Combine(target, "MelroLia Pack", folder)), folder)
        Next
        Assert.True(Directory.Exists(Path.Combine(target, "AidCADout")))
    End Sub

    <Fact>
    Public Sub Module2InstallsWarAnAndFinishes()
        RegisterCad("AutoCAD", "2020", cads)
        ' Here the folder page leads to the configuration page and the summary, with no module
        ' choice. Afterwards only oldWarAn must be found, both in the registry and on disk.
        Run("2", NewPackage(),
            Sub(w)
                PickInstallFolder(w, target)
                w.btn_setFldr_Next.PerformClick()
                w.btn_setCnfData_Next.PerformClick()
                ' The stopwatch checks that the install click takes at least 15 seconds before the
                ' finish page. On failure, the message shows the elapsed time.
                Dim clock = Diagnostics.Stopwatch.StartNew()
                w.btn_Confirm_Next.PerformClick()
                Assert.True(clock.Elapsed.TotalSeconds >= 15, clock.Elapsed.ToString())
                Assert.Equal("TabFinish", Page(w))
                Assert.Equal(Pl("String55"), w.lbl_info1_TabFinish.Text)
            End Sub)
        Assert.Equal("v1.3", Reg("SOFTWARE\MelroLia\oldWarAn", "CurVer"))
        Assert.Null(Reg("SOFTWARE\MelroLia\GekOn", "CurVer"))
        Assert.True(Directory.Exists(Path.Combine(target, "MelroLia Pack", "oldWarAn")))
        Assert.False(Directory.Exists(Path.Combine(target, "MelroLia Pack", "GekOn")))
    End Sub

    <Fact>
    Public Sub InstallFolderPageProposesChecksAndWarns()
        RegisterCad("AutoCAD", "2020", cads)
        ' An InstallPath already in the registry becomes the proposed install folder.
        Registry.CurrentUser.CreateSubKey("SOFTWARE\MelroLia").SetValue("InstallPath", target & "\Old\MelroLia Pack")
        Run("1", NewPackage(),
            Sub(w)
                AcceptLicence(w)
                w.btn_oneCAD_Next.PerformClick()
                Assert.Equal(Path.Combine(target, "Old") & "\MelroLia Pack", w.dirLbl_setFldr.Text)

                ' Root may write anywhere, but not into /proc.
                Answer = Function(f) PickFolder(f, "/proc")
                w.btn_ChoseFldr_setFldr.PerformClick()
                ' The error is shown and Next is disabled.
                Assert.Equal(Pl("String69") & vbNewLine & Pl("String70"), w.lbl_errInfo_setFldr.Text)
                Assert.True(w.lbl_errInfo_setFldr.Visible)
                Assert.False(w.btn_setFldr_Next.Enabled)

                ' Creating MelroLia Pack in target first turns the choice into a warning, but Next
                ' stays enabled.
                Directory.CreateDirectory(Path.Combine(target, "MelroLia Pack"))
                Answer = Function(f) PickFolder(f, target)
                w.btn_ChoseFldr_setFldr.PerformClick()
                Dim warning As String = "MelroLia Pack" & Pl("String71") & vbNewLine & Pl("String72")
                Assert.Equal(warning, w.lbl_errInfo_setFldr.Text)
                Assert.True(w.btn_setFldr_Next.Enabled)
                w.btn_setFldr_Next.PerformClick()
                w.btn_setCnfData_Next.PerformClick()
                ' The Replace swaps the folder name and warning for the trimmed warning text. The
                ' check then looks for that text after three tabs, one level deeper than the
                ' summary items.
                Assert.Contains(vbTab & vbTab & vbTab & Pl("String71").Trim(), w.rtb_treeView_Confirm.Text.Replace("MelroLia Pack" & Pl("String71"), Pl("String71").Trim()))
            End Sub)
    End Sub

    <Fact>
    Public Sub DefaultInstallFolderIsInTheApplicationData()
        RegisterCad("AutoCAD", "2020", cads)
        Run("1", NewPackage(),
            Sub(w)
                AcceptLicence(w)
                w.btn_oneCAD_Next.PerformClick()
                Assert.Equal(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\MelroLia Pack", w.dirLbl_setFldr.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub ConfigurationFolderPageProposesAndChecks()
        RegisterCad("AutoCAD", "2020", cads)
        Run("1", NewPackage(),
            Sub(w)
                PickInstallFolder(w, target)
                w.btn_setFldr_Next.PerformClick()
                Assert.Equal(target & "\AidCADout", w.lbl_fldrPath_setCnfData.Text)

                ' A folder that does not exist gets AidCADout appended and a notice shown, but
                ' Next stays enabled. /proc is refused and disables Next.
                Dim other As String = Path.Combine(NewFolder(), "missing")
                Answer = Function(f) PickFolder(f, other)
                w.btn_setFlrd_setCnfData.PerformClick()
                Assert.Equal(other & "\AidCADout", w.lbl_fldrPath_setCnfData.Text)
                Assert.Equal(Pl("String73") & vbNewLine & Pl("String74"), w.lbl_errInfo_setCnfData.Text)
                Assert.True(w.btn_setCnfData_Next.Enabled)

                Answer = Function(f) PickFolder(f, "/proc")
                w.btn_setFlrd_setCnfData.PerformClick()
                Assert.Equal(Pl("String69") & vbNewLine & Pl("String70"), w.lbl_errInfo_setCnfData.Text)
                Assert.False(w.btn_setCnfData_Next.Enabled)
            End Sub)
    End Sub

    <Fact>
    Public Sub BetaPackageWithPdfComponentsAndNoExtrasInstaller()
        RegisterCad("AutoCAD", "2020", cads)
        Dim pkg As String = NewPackage()
        Dim history As String = Path.Combine(pkg, "MelroLia Main", "GekOn", "GekOnHistory.txt")
        ' Only a line that is exactly "v2.1" becomes "v2.1 BETA". Every other history line is
        ' written back unchanged.
        File.WriteAllLines(history, File.ReadAllLines(history).Select(Function(l) If(l = "v2.1", "v2.1 BETA", l)))
        ' With the extras installer removed and PDFCreator 1.7.3 and the three forms registered,
        ' the extras page is expected to show a different text and button label.
        File.Delete(Path.Combine(pkg, "MelroLia-extApps-Installer.exe"))
        Registry.LocalMachine.CreateSubKey("SOFTWARE\PDFCreator\Program").SetValue("ApplicationVersion", "1.7.3")
        For Each form In {"GekOn[2750 x 2750 mm]", "GekOn[1400 x 1400 mm]", "GekOn[1100 x 1100 mm]"}
            Registry.LocalMachine.CreateSubKey("SYSTEM\ControlSet001\Control\Print\Forms").SetValue(form, New Byte() {1})
        Next
        Run("1", pkg,
            Sub(w)
                Assert.True(w.lbl_tabIntro_ErInfo.Visible)
                For Each page As TabPage In w.mainTabLabel.TabPages
                    ' Every tab page must have a label named lbl_<page name>_Beta_noResize showing
                    ' BETA. Controls(name) looks only at direct children and gives Nothing if the
                    ' label is absent, so .Text then throws.
                    Assert.Equal("BETA", page.Controls("lbl_" & page.Name & "_Beta_noResize").Text)
                Next
                PickInstallFolder(w, target)
                ' The beta package proposes "MelroLia Pack BETA" and stores its folder under
                ' InstallBetaPath, leaving InstallPath unset.
                Assert.Equal(target & "\MelroLia Pack BETA", w.dirLbl_setFldr.Text)
                w.btn_setFldr_Next.PerformClick()
                w.btn_setCnfData_Next.PerformClick()
                w.btn_Confirm_Next.PerformClick()

                Assert.Equal(Pl("String120"), w.lbl_main_AddExtApps.Text)
                Assert.Equal(Pl("String17"), w.btn_addExtApps_AddExtApps.Text)
                w.btn_addExtApps_AddExtApps.PerformClick()
                Assert.Equal("TabFinish", Page(w))
                Assert.True(w.rtb_betaInfo_TabFinish.Visible)
            End Sub)
        ' At least one entry of Shown must contain the "String78" text.
        Assert.Contains(Shown, Function(s) s.Contains(Pl("String78")))
        Assert.Equal(target & "\MelroLia Pack BETA", Reg("SOFTWARE\MelroLia", "InstallBetaPath"))
        Assert.Null(Reg("SOFTWARE\MelroLia", "InstallPath"))
    End Sub
End Class
