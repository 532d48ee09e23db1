''' <summary>The language switch on the intro page.</summary>
<Collection("wizard")>
Public Class EnglishTests
    ''' <summary>
    ''' ClearRegistry runs before each test because xUnit makes a new instance per test.
    ''' </summary>
    Public Sub New()
        ClearRegistry()
    End Sub

    <Fact>
    Public Sub FlagsSwitchToEnglishAndBack()
        Run("1", NewPackage(),
            Sub(w)
                ' The GB flag switches the intro page and the licence page, which is not yet
                ' shown. Going back and pressing the PL flag must restore Polish on both pages.
                ClickOn(w.pb_intro_langGB)
                Assert.Equal("Welcome to the MelroLia setup GekOn", w.lbl_Intro_top.Text)
                Assert.Equal("NEXT >", w.btn_Intro_Next.Text)
                w.btn_Intro_Next.PerformClick()
                Assert.Equal("Licence agreement", w.lbl_Lic_top.Text)
                Assert.Contains("MELROLIA PACKAGE LICENCE AGREEMENT", w.rtb_licStr.Text)
                Assert.Equal("I accept the terms of the licence agreement", w.rb_lic_accept.Text)
                w.btn_lic_Prev.PerformClick()
                ClickOn(w.pb_intro_langPL)
                Assert.Equal(Pl("lblIntro") & " GekOn", w.lbl_Intro_top.Text)
                w.btn_Intro_Next.PerformClick()
                Assert.Contains("UMOWA LICENCYJNA PAKIETU MELROLIA", w.rtb_licStr.Text)
            End Sub)
    End Sub
End Class
