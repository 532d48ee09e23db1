' Declares Form2's controls, the private fields its logic uses, and the Dispose override that
' frees its component container. The controls are Friend WithEvents fields, and the rest are
' private state visible to all of Form2's code. Until assigned, strings, arrays and object
' references are Nothing, Booleans are False and numbers are zero. Option Compare Text makes
' string comparisons with =, <> and Like in this file ignore letter case, so stored text such as
' glbLanguage or glbIsBetaInstalation matches in any case.
Option Compare Text

Imports Microsoft
Imports Microsoft.Win32
Imports System.ComponentModel
Imports System.IO
Imports System.Threading

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form2
    Inherits System.Windows.Forms.Form

    'Wymagane przez Projektanta formularzy systemu Windows
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Form2 methods attach to this control's events through Handles clauses.
    ''' Assigning a new instance to the field moves those handlers to the new control.
    ''' </summary>
    Friend WithEvents cb_cad0_twoCAD As System.Windows.Forms.CheckBox
    Friend WithEvents rtb_main_Instal As MelroLiaRichTextBox
    Friend WithEvents rtb_main_Confirm As MelroLiaRichTextBox
    Friend WithEvents rtb_main_setCnfData As MelroLiaRichTextBox
    Friend WithEvents rtb_errInfo2_choosePack As MelroLiaRichTextBox
    Friend WithEvents rtb_errInfo1_choosePack As MelroLiaRichTextBox
    Friend WithEvents rtb_main_choosePack As MelroLiaRichTextBox
    Friend WithEvents rtb_main_setFldr As MelroLiaRichTextBox
    Friend WithEvents rtb_info1_oneCAD As MelroLiaRichTextBox
    Friend WithEvents rtb_main_oneCAD As MelroLiaRichTextBox
    Friend WithEvents rtb_main_ChoseAction As MelroLiaRichTextBox
    Friend WithEvents rtb_lic_1 As MelroLiaRichTextBox
    Friend WithEvents rtb_ErrInfo_TabFinish As MelroLiaRichTextBox
    Friend WithEvents rtb_main_TabFinish As MelroLiaRichTextBox
    ''' <summary>
    ''' Unlike the neighbouring rich-text fields typed as MelroLiaRichTextBox, this one is a plain
    ''' RichTextBox.
    ''' </summary>
    Friend WithEvents rtb_treeView_Confirm As System.Windows.Forms.RichTextBox
    Friend WithEvents lbl_Beta As System.Windows.Forms.Label
    Friend WithEvents pb_tabIntro_Sign As System.Windows.Forms.PictureBox
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    ''' <summary>
    ''' A Windows Forms Timer raises Tick on the UI thread, so a Tick handler can update these
    ''' controls directly, but a slow handler freezes the form until it returns.
    ''' </summary>
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents rtb_betaInfo_TabFinish As MelroLiaRichTextBox
    Friend WithEvents lbl_bindToCad_ChoseAction As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lbl_tabIntro_tlo As System.Windows.Forms.Label
    Friend WithEvents lbl_tlo_setFldr As System.Windows.Forms.Label
    Friend WithEvents lbl_tlo_setCnfData As System.Windows.Forms.Label
    Friend WithEvents lbl_tlo_TabFinish As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents rb_bindToCad_ChoseAction As System.Windows.Forms.RadioButton
    Friend WithEvents rb_instlMelroLia_ChoseAction As System.Windows.Forms.RadioButton
    Friend WithEvents btn_addExtApps_ChoseAction As System.Windows.Forms.Button
    Friend WithEvents lbl_addExtApps_ChoseAction As System.Windows.Forms.Label
    Friend WithEvents lbl_info1_ChoseAction As System.Windows.Forms.Label
    Friend WithEvents lbl_main_AddExtApps As System.Windows.Forms.Label
    Friend WithEvents lbl_info1_AddExtApps As System.Windows.Forms.Label
    Friend WithEvents lbl_addExtApps_AddExtApps As System.Windows.Forms.Label
    Friend WithEvents btn_addExtApps_AddExtApps As System.Windows.Forms.Button
    Friend WithEvents lbl_tabIntro_ErInfo As System.Windows.Forms.Label
    Friend WithEvents lbl_main_Intro As System.Windows.Forms.Label
    Friend WithEvents lbl_lic_2 As System.Windows.Forms.Label
    Friend WithEvents lbl_info1_twoCAD As System.Windows.Forms.Label
    Friend WithEvents lbl_info1_setFldr As System.Windows.Forms.Label
    Friend WithEvents lbl_errInfo_setFldr As System.Windows.Forms.Label
    Friend WithEvents lbl_errInfo_setCnfData As System.Windows.Forms.Label
    Friend WithEvents lbl_info1_setCnfData As System.Windows.Forms.Label
    Friend WithEvents lbl_info1_Instal As System.Windows.Forms.Label
    Friend WithEvents lbl_info1_TabFinish As System.Windows.Forms.Label
    Friend WithEvents lbl_info2_TabFinish As System.Windows.Forms.Label
    Friend WithEvents lbl_info1_choosePack As System.Windows.Forms.Label
    Friend WithEvents lbl_cad2_twoCAD As System.Windows.Forms.Label
    Friend WithEvents cb_cad2_twoCAD As System.Windows.Forms.CheckBox
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents lbl_mainRed_errInfo As System.Windows.Forms.Label
    Friend WithEvents lbl_info3_errInfo As System.Windows.Forms.Label
    ''' <summary>
    ''' Declared as Label despite the rtb prefix, as are the next two fields and rtb_errInfo_twoCAD.
    ''' RichTextBox members such as SelectionColor are therefore not available on them.
    ''' </summary>
    Friend WithEvents rtb_main_errInfo As System.Windows.Forms.Label
    Friend WithEvents rtb_info2_errInfo As System.Windows.Forms.Label
    Friend WithEvents rtb_info1_errInfo As System.Windows.Forms.Label
    Friend WithEvents lbl_errInfo_3_Close_noResize As System.Windows.Forms.Label
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents lbl_errInfo_4_Close_noResize As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lbl_main_twoCAD As System.Windows.Forms.Label
    Friend WithEvents rtb_errInfo_twoCAD As System.Windows.Forms.Label
    Friend WithEvents cb_cad4_twoCAD As System.Windows.Forms.CheckBox
    Friend WithEvents cb_cad3_twoCAD As System.Windows.Forms.CheckBox
    Friend WithEvents lbl_cad6_twoCAD As System.Windows.Forms.Label
    Friend WithEvents lbl_cad5_twoCAD As System.Windows.Forms.Label
    Friend WithEvents cb_cad6_twoCAD As System.Windows.Forms.CheckBox
    Friend WithEvents cb_cad5_twoCAD As System.Windows.Forms.CheckBox
    Friend WithEvents lbl_cad4_twoCAD As System.Windows.Forms.Label
    Friend WithEvents lbl_cad3_twoCAD As System.Windows.Forms.Label
    Friend WithEvents lbl_InstVer As System.Windows.Forms.Label
    Friend WithEvents pb_intro_langGB As System.Windows.Forms.PictureBox
    Friend WithEvents pb_intro_langPL As System.Windows.Forms.PictureBox
    Friend WithEvents lbl_Intro_top As System.Windows.Forms.Label
    Friend WithEvents lbl_Lic_top As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel

    ''' <summary>
    ''' Starts as Nothing, so any path built from it before assignment has no directory part.
    ''' </summary>
    Private startInstlerDir As String
    Private glbDX As Single
    Private glbDY As Single
    Private GLBinstallFldrPath As String 'sciezka w ktorej ma sie zainstalowac caly MelroLia
    Private glbFullInstallFldrPath As String
    Private setFldrErrInfo As String
    Private GLBsetCnfFldrErrInfo As String
    Private GLBsetCnfFldrPath As String 'sciezka w ktorej znajduja sie pliki konfiguracyjne aydCAD
    Private glbFullCnfFldrPath As String
    Private GLBsetCnfNewFldrName As String
    Private GLBnewExistFldrName As String
    ''' <summary>
    ''' Declared without bounds, so it is Nothing until ReDim or assignment, and reading Length or
    ''' an element before then throws NullReferenceException.
    ''' </summary>
    Private glbTabOrderSelectArr() As String 'tablica ktora chrani aktualny wybor modulow do zainstalowania
    Private glbIsObjAlreadyMoved As Boolean 'informuje czy elementy z  glownego okna programu juz zostaly przesuniete czy nie. True - moved, False - not moved jesczze
    Private glbOpenDCLsetupFileNaz As String
    ''' <summary>
    ''' Like the other unbounded arrays that follow, this is Nothing until allocated, and each one
    ''' is sized independently of the others.
    ''' </summary>
    Private glbUserDirCadHddFldfArr() As String
    Private glbCadFldrRegKeyArr() As String
    Private glbCadPloterHddFldrArr() As String
    Private glbCadHddFldrArr() As String
    Private glbTrustedPathRegPathArr() As String
    Private glbCadProductNameArr() As String
    Private glbCadMainRegPathArr() As String
    Private glbCadCurProfileRegPathArr() As String
    Private glbCorrCadArr() As Integer '( 0 - CAD_0, 1 - CAD_1,... n - CAD_n, -1 - one of CADs dosen't exist, -2 - for CAD was loaded profile without the MelroLia session, value zero CorCad is used for automatic mode work, must be incremented randomly to work )
    ''' <summary>
    ''' Under Option Compare Text, a test such as glbLanguage = "PL" also matches "pl" or "Pl".
    ''' </summary>
    Private glbLanguage As String 'PL - Polish, ENG - English
    Private GLBtestReleaseTrg As Boolean
    Private glbShowDebugFrmTrg As Boolean 'true - shows the teest form with additional buttens to check some conditions ( test button tests installation process step by step ) 
    ''' <summary>
    ''' These three form references are not WithEvents, so their events can only be handled through
    ''' AddHandler. Each is Nothing until a form instance is assigned.
    ''' </summary>
    Private dbgForm As Form1
    Private errInfoFrm As frmMoveDirErr
    Private infoFrm As frmInfo
    ''' <summary>
    ''' Held as String rather than Boolean, so its state is whatever text is stored, and comparisons
    ''' on it follow Option Compare Text.
    ''' </summary>
    Private GLBisPdfAtomsInstalled As String
    ''' <summary>
    ''' A Double that starts at 0, so the default value already means a specific selection to any
    ''' code that compares it.
    ''' </summary>
    Private glbWhichModuleToInstall As Double
    ''' <summary>
    ''' Both names on this line are Boolean and start False.
    ''' </summary>
    Private isWarAnToInstal, isGeekOnToInstal As Boolean
    Private glbIsBetaInstalation As String
    ''' <summary>
    ''' SByte elements hold -128 to 127, so any code stored here must fit that range, or a
    ''' converting assignment throws OverflowException.
    ''' </summary>
    Private glbForWhichCadDoInstall() As SByte '123 value means Install for CAD 2010 and higher
    Private acVer As String
    Private GLBaidCadErrInfo As String
    Private glbIsCnfFilesToUse As Boolean
    ''' <summary>
    ''' These Boolean flags all start False, so each one holds its state only once something sets
    ''' it.
    ''' </summary>
    Private glbIsUpdateInstall As Boolean
    Private glbIsToMoveToBackupFldrTrg As Boolean
    Private glbIsMelroLiaToInstall As Boolean
    Private glbIsMelroLiaToReBound As Boolean
    Private glbAddExtCompntsClicked As Boolean

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes MyBase.Dispose run even if disposing the container throws, so the
        ' form's own handle and resources are still released.
        Try
            ' components stays Nothing when nothing was added to it. disposing is False on the
            ' finalizer path, where other managed objects must not be touched, and both cases skip
            ' the container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Passing disposing through lets the base Form apply the same managed-versus-finalizer
            ' split.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
