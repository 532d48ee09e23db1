''' <summary>The start: the notice, the intro page for the module, the error page without a package.</summary>
<Collection("wizard")>
Public Class StartTests
    Public Sub New()
        ' Each test gets a fresh instance, so this resets the registry keys, the Shown record and
        ' any Answer before every test.
        ClearRegistry()
    End Sub

    <Theory>
    <InlineData("1", "GekOn")>
    <InlineData("2", "WarAn")>
    <InlineData("3", "GekOn i WarAn")>
    Public Sub IntroNamesTheModule(moduleNo As String, moduleName As String)
        ' Module number and expected name pairs; the same name must appear in all three intro
        ' labels.
        Run(moduleNo, NewPackage(),
            Sub(w)
                Assert.Equal("Tab_0_Intro", Page(w))
                Assert.Equal(Pl("lblIntro") & " " & moduleName, w.lbl_Intro_top.Text)
                Assert.Equal(Pl("String98") & " " & moduleName, w.lbl_main_Intro.Text)
                ' The label starts with a space before the name, with more text after it, so only
                ' the start is compared.
                Assert.StartsWith(" " & moduleName, w.lbl_intro_1.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub AdministratorSeesTheNoticeBeforeTheWizard()
        Run("1", NewPackage(), Sub(w) Assert.True(w.Visible))
        ' The trailing "|0" means no wizard was visible when the notice was answered, which shows
        ' it came first.
        Assert.Equal({"frmInfo|" & Pl("infoStr2") & "|0"}, Shown)
    End Sub

    <Fact>
    Public Sub WithoutPackageNextShowsTheErrorPageAndCloseEnds()
        ' An empty folder holds no package, so Next leads to the error page.
        Run("1", NewFolder(),
            Sub(w)
                w.btn_Intro_Next.PerformClick()
                Assert.Equal("TabErrInfo", Page(w))
                Assert.Equal(Pl("String28"), w.lbl_mainRed_errInfo.Text)
                Assert.Contains("KOD BŁĘDU 1: " & Pl("String62"), w.rtb_info1_errInfo.Text)
                w.btn_errInfo_Close.PerformClick()
                Assert.False(w.Visible)
            End Sub)
    End Sub

    <Fact>
    Public Sub FooterLinksOpenTheirOwnAddresses()
        Dim pkg As String = NewPackage()
        ' Mono opens no web address, but it starts an executable of that name: each one records its start.
        For Each address As String In {"www.one.example", "www.two.example"}
            File.WriteAllText(Path.Combine(pkg, address), "#!/bin/sh" & vbLf & "basename $0 >> opened.log" & vbLf)
            ' Waiting for chmod ensures the scripts can run before the links are clicked.
            Diagnostics.Process.Start("chmod", "+x """ & Path.Combine(pkg, address) & """").WaitForExit()
        Next
        Run("1", pkg,
            Sub(w)
                ' Only links whose names end in "_noResize" are clicked.
                For Each link In w.Tab_0_Intro.Controls.OfType(Of LinkLabel)().Where(Function(l) l.Name.EndsWith("_noResize"))
                    ClickOn(link)
                Next
            End Sub)
        ' The scripts run on their own, so this gives them time to append to the log.
        Threading.Thread.Sleep(500)
        ' Sorted because the two scripts may finish in either order.
        Assert.Equal({"www.one.example", "www.two.example"}, File.ReadAllLines(Path.Combine(pkg, "opened.log")).OrderBy(Function(l) l))
    End Sub

    <Fact>
    Public Sub DebugWindowClosesWithItsButton()
        Dim debug As New Form1
        debug.Show()
        debug.Button1.PerformClick()
        Assert.True(debug.IsDisposed)
    End Sub
End Class
