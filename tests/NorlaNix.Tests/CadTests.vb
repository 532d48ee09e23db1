''' <summary>The package check and the CAD pages, through the stand-ins of the package and the CADs.</summary>
<Collection("wizard")>
Public Class CadTests
    ''' <summary>
    ''' Each test instance gets its own folder from NewFolder, and every RegisterCad call in this
    ''' class is given that folder, so the CADs registered by one test never show up in another.
    ''' </summary>
    Private ReadOnly cads As String = NewFolder()

    ''' <summary>
    ''' xUnit builds a new instance for every test case, so ClearRegistry runs before each case,
    ''' including each row of a theory.
    ''' </summary>
    Public Sub New()
        ClearRegistry()
    End Sub

    ''' <summary>
    ''' Each row removes one part of a fresh package and expects the error page to show that row's
    ''' code and message. The empty row instead deletes every file and keeps the folders, which this
    ''' data pairs with code 100.
    ''' </summary>
    <Theory>
    <InlineData("MelroLia Main/comm", 6, "String62")>
    <InlineData("", 100, "String63")>
    <InlineData("MelroLia Main/GekOn/GekOnHistory.txt", 201, "String64")>
    <InlineData("MelroLia Main/oldWarAn/konfig/WarAn-Config.txt", 300, "String65")>
    <InlineData("AddSoft/PCx Files", 400, "String66")>
    Public Sub PackageCheckListsTheErrorCode(missing As String, code As Integer, message As String)
        Dim pkg As String = NewPackage()
        If missing = "" Then
            ' Every folder there, not a file in them.
            For Each f As String In Directory.GetFiles(pkg, "*", SearchOption.AllDirectories)
                File.Delete(f)
            Next
        ElseIf File.Exists(Path.Combine(pkg, missing)) Then
            File.Delete(Path.Combine(pkg, missing))
        Else
            Directory.Delete(Path.Combine(pkg, missing), True)
        End If
        Run("3", pkg,
            Sub(w)
                ' The package check runs when the intro page is left, so one click of Next reaches
                ' the error page without the licence.
                w.btn_Intro_Next.PerformClick()
                Assert.Equal("TabErrInfo", Page(w))
                ' The expected text has three parts. The first lookup comes, then a line break and
                ' "  KOD BŁĘDU " with the row's code and message, then a blank line and the last
                ' lookup. For the 201 row the middle line reads "  KOD BŁĘDU 201: " followed by
                ' the text for "String64".
                Assert.Equal(Pl("String29") & vbNewLine & "  KOD BŁĘDU " & code & ": " & Pl(message) & vbNewLine & vbNewLine & Pl("String30"), w.rtb_info1_errInfo.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub NoCadShowsTheNoCadPageAndWritesTheGuide()
        Dim pkg As String = NewPackage()
        ' No CAD is registered before this run, and the constructor has cleared the registry, so
        ' the licence leads straight to the error page.
        Run("1", pkg,
            Sub(w)
                AcceptLicence(w)
                Assert.Equal("TabErrInfo", Page(w))
                Assert.Equal(Pl("String131"), w.lbl_mainRed_errInfo.Text)
                Assert.Equal(Pl("String79"), w.rtb_info1_errInfo.Text)
                Assert.Equal(Pl("String130"), w.lbl_manualInstInfo.Text)
                ' Mono cannot open a document: Process.Start fails once the guide has been handed to it.
                Dim handedOver As Exception = Record.Exception(Sub() ClickOn(w.PictureBox1))
                ' The click passes if it throws nothing or throws Win32Exception. For any other
                ' exception, the message argument puts its full text into the failure output.
                Assert.True(handedOver Is Nothing OrElse TypeOf handedOver Is ComponentModel.Win32Exception, CStr(handedOver?.ToString()))
            End Sub)
        ' Run has returned by this point, so the file written into the package folder is compared
        ' byte for byte with the resource under the repository root.
        Assert.Equal(File.ReadAllBytes(Path.Combine(Root, "src", "My", "Resources", "ManualInstallation.pdf")), File.ReadAllBytes(Path.Combine(pkg, "ManunalInstallation.pdf")))
    End Sub

    ''' <summary>
    ''' The third value is the name the wizard must show. It is not always product plus version:
    ''' BricsCAD "V20" is expected as "v20".
    ''' </summary>
    <Theory>
    <InlineData("AutoCAD", "2020", "AutoCAD 2020")>
    <InlineData("BricsCAD", "V20", "BricsCAD v20")>
    <InlineData("ZWCAD", "2019", "ZWCAD 2019")>
    <InlineData("ZWCAD", "2021", "ZWCAD 2021")>
    <InlineData("GstarCAD", "2021", "GstarCAD 2021")>
    Public Sub OneCadIsNamedInRedBold(product As String, version As String, name As String)
        RegisterCad(product, version, cads)
        Run("1", NewPackage(),
            Sub(w)
                AcceptLicence(w)
                Assert.Equal("TabOneCAD", Page(w))
                Dim info = w.rtb_info1_oneCAD
                ' The first line must be the lookup text followed directly by the name. The
                ' selection then starts at the lookup's length and spans only the name, so only
                ' the name's colour and weight are checked. For "ZWCAD 2019" it covers 10
                ' characters.
                Assert.Equal(Pl("String26") & name, info.Lines(0))
                info.Select(Pl("String26").Length, name.Length)
                Assert.Equal(Drawing.Color.Red, info.SelectionColor)
                Assert.True(info.SelectionFont.Bold)
            End Sub)
    End Sub

    <Fact>
    Public Sub LtAndZwcad2017AreFoundButNotOffered()
        ' Three CADs are registered, yet the page for one CAD is expected, so AutoCAD LT 2020 and
        ' ZWCAD 2017 must not be counted as offered.
        RegisterCad("AutoCAD", "LT 2020", cads)
        RegisterCad("ZWCAD", "2017", cads)
        RegisterCad("AutoCAD", "2021", cads)
        Run("1", NewPackage(),
            Sub(w)
                AcceptLicence(w)
                Assert.Equal("TabOneCAD", Page(w))
                Assert.Contains("AutoCAD 2021", w.rtb_info1_oneCAD.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub ProfilesWithoutTheValuesOfTheUserFolderAreStillFound()
        RegisterCad("AutoCAD", "2020", cads)
        RegisterCad("ZWCAD", "2021", cads)
        RegisterCad("GstarCAD", "2021", cads)
        ' OpenSubKey must be opened writable for DeleteValue. Removing these two profile values
        ' checks that detection does not need them: all three CADs must still reach the page for
        ' several CADs.
        Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\ZWSoft\ZWCAD\2021\en-US\Profiles\Default\Config", True).DeleteValue("PLOTCONFIGPATH")
        Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\Gstarsoft\GstarCAD\2021\en-US\Profiles\Default\General", True).DeleteValue("ToolPalettePath")
        Run("1", NewPackage(),
            Sub(w)
                AcceptLicence(w)
                Assert.Equal("TabTwoCAD", Page(w))
                ' Both sides are sorted before comparing, so the order in which the wizard fills
                ' the labels is not part of the test.
                Assert.Equal({"AutoCAD 2020", "GstarCAD 2021", "ZWCAD 2021"}, {w.lbl_cad0_twoCAD.Text, w.lbl_cad1_twoCAD.Text, w.lbl_cad2_twoCAD.Text}.OrderBy(Function(s) s))
            End Sub)
    End Sub

    <Fact>
    Public Sub SeveralCadsAreListedAndTheCheckedOnesTaken()
        ' Eight CADs fill rows 0 to 7. The loop below finds each row's check box and label by
        ' name.
        For Each v As String In {"2018", "2019", "2020", "2021"}
            RegisterCad("AutoCAD", v, cads)
        Next
        RegisterCad("BricsCAD", "V19", cads)
        RegisterCad("BricsCAD", "V20", cads)
        RegisterCad("GstarCAD", "2020", cads)
        RegisterCad("GstarCAD", "2021", cads)
        Run("1", NewPackage(),
            Sub(w)
                AcceptLicence(w)
                Assert.Equal("TabTwoCAD", Page(w))
                Dim names As New List(Of String)
                For n As Integer = 0 To 7
                    ' With searchAllChildren True, Controls.Find also looks inside nested
                    ' containers. Indexing (0) throws if no control has that name.
                    Assert.True(w.Controls.Find("cb_cad" & n & "_twoCAD", True)(0).Visible)
                    names.Add(w.Controls.Find("lbl_cad" & n & "_twoCAD", True)(0).Text)
                Next
                ' Only the comparison is sorted; names keeps the row order, which the summary
                ' check at the end relies on.
                Assert.Equal({"AutoCAD 2018", "AutoCAD 2019", "AutoCAD 2020", "AutoCAD 2021", "BricsCAD v19", "BricsCAD v20", "GstarCAD 2020", "GstarCAD 2021"}, names.OrderBy(Function(s) s))
                ' With nothing checked, Next is off and the error box is shown. One checked row
                ' turns both around, and unchecking it turns them back.
                Assert.False(w.btn_twoCAD_Next.Enabled)
                Assert.True(w.rtb_errInfo_twoCAD.Visible)

                ' Clicking a label toggles its row's check box, and checking row 6 leaves row 7
                ' unchecked. Setting Checked on row 7 directly enables Next the same way.
                ClickOn(w.lbl_cad6_twoCAD)
                Assert.True(w.cb_cad6_twoCAD.Checked)
                Assert.False(w.cb_cad7_twoCAD.Checked)
                Assert.True(w.btn_twoCAD_Next.Enabled)
                Assert.False(w.rtb_errInfo_twoCAD.Visible)
                ClickOn(w.lbl_cad6_twoCAD)
                Assert.False(w.cb_cad6_twoCAD.Checked)
                Assert.False(w.btn_twoCAD_Next.Enabled)
                Assert.True(w.rtb_errInfo_twoCAD.Visible)
                w.cb_cad7_twoCAD.Checked = True
                Assert.True(w.btn_twoCAD_Next.Enabled)

                ' After these clicks rows 0, 5 and 7 are checked, since row 6 was unchecked again.
                ' The summary must therefore hold exactly those three names, each after a tab.
                ClickOn(w.lbl_cad0_twoCAD)
                ClickOn(w.lbl_cad5_twoCAD)
                ' The folder and configuration pages are passed with their proposed values.
                w.btn_twoCAD_Next.PerformClick()
                w.btn_setFldr_Next.PerformClick()
                w.btn_setCnfData_Next.PerformClick()
                Assert.Equal("TabConfirm", Page(w))
                Dim listed As String = w.rtb_treeView_Confirm.Text
                For n As Integer = 0 To 7
                    Assert.Equal(n = 0 OrElse n = 5 OrElse n = 7, listed.Contains(vbTab & names(n)))
                Next
            End Sub)
    End Sub
End Class
