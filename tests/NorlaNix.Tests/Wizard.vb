Imports System.Collections.ObjectModel
Imports System.Reflection
Imports System.Threading
Imports Microsoft.Win32

''' <summary>
''' Starts Form2 as the program does: the module number as My.Application's command line, the package
''' folder as the current directory. A timer answers the modal windows that the wizard opens meanwhile.
''' </summary>
Friend Module Wizard
    Private Const Any As BindingFlags = BindingFlags.Instance Or BindingFlags.Static Or BindingFlags.NonPublic Or BindingFlags.Public

    ''' <summary>The modal windows the timer answered, as "type|text|visible wizards".</summary>
    Friend Shown As New List(Of String)
    ''' <summary>Set by a test: answers a modal window other than the notice; True when it did.</summary>
    Friend Answer As Func(Of Form, Boolean)

    Friend ReadOnly Root As String = FindRoot()
    Friend ReadOnly Statements As Resources.ResourceManager = New Resources.ResourceManager("NorlaNix.Statements", GetType(Form2).Assembly)

    Private Function FindRoot() As String
        Dim dir As New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        Do Until Directory.Exists(Path.Combine(dir.FullName, "stubs", "package"))
            dir = dir.Parent
        Loop
        Return dir.FullName
    End Function

    ''' <summary>A Polish text of the string table.</summary>
    Function Pl(name As String) As String
        Return Statements.GetString(name, New Globalization.CultureInfo("pl-PL"))
    End Function

    Function NewFolder() As String
        Dim dir As String = Path.Combine(Path.GetTempPath(), "norlanix-" & Guid.NewGuid().ToString("N").Substring(0, 8))
        Directory.CreateDirectory(dir)
        Return dir
    End Function

    ''' <summary>A fresh copy of the sample package (stubs/package).</summary>
    Function NewPackage() As String
        Dim dir As String = NewFolder()
        FileIO.FileSystem.CopyDirectory(Path.Combine(Root, "stubs", "package"), dir, True)
        Return dir
    End Function

    ''' <summary>No earlier install and no CAD: the keys of the stand-ins and of the setup are removed.</summary>
    Sub ClearRegistry()
        For Each key As String In {"SOFTWARE\MelroLia", "Software\Autodesk", "Software\Bricsys", "Software\ZWSoft", "Software\Gstarsoft"}
            Registry.CurrentUser.DeleteSubKeyTree(key, False)
        Next
        For Each key As String In {"SOFTWARE\PDFCreator", "SYSTEM\ControlSet001\Control\Print\Forms"}
            Registry.LocalMachine.DeleteSubKeyTree(key, False)
        Next
        Shown.Clear()
        Answer = Nothing
    End Sub

    ''' <summary>Registers a CAD through the stand-in; its folders go under cadsDir.</summary>
    Sub RegisterCad(product As String, version As String, cadsDir As String)
        Assert.Equal(0, CadStandIn.Main({"register", product, version, cadsDir}))
    End Sub

    Sub Run(moduleNo As String, folder As String, body As Action(Of Form2))
        Dim failure As Exception = Nothing
        Dim ui As New Thread(
            Sub()
                Try
                    Environment.CurrentDirectory = folder
                    Dim app As Object = GetType(Form2).Assembly.GetType("NorlaNix.My.MyProject").GetProperty("Application", Any).GetValue(Nothing)
                    GetType(ApplicationServices.ConsoleApplicationBase).GetProperty("InternalCommandLine", Any).SetValue(app, New ReadOnlyCollection(Of String)({moduleNo}))
                    Using answering As New System.Windows.Forms.Timer With {.Interval = 100}
                        AddHandler answering.Tick, AddressOf AnswerDialogs
                        answering.Start()
                        Using w As New Form2
                            w.Show()
                            body(w)
                        End Using
                    End Using
                Catch ex As Exception
                    failure = ex
                End Try
            End Sub)
        ui.SetApartmentState(ApartmentState.STA)
        ui.Start()
        ui.Join()
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub

    Private Sub AnswerDialogs(sender As Object, e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToArray()
            If Not f.Modal Then Continue For
            Dim wizards As Integer = Application.OpenForms.OfType(Of Form2)().Count(Function(w) w.Visible)
            Dim text As String = f.Text
            If TypeOf f Is frmInfo Then text = CType(f, frmInfo).lbl_main_infoFrm.Text
            Dim boxText As FieldInfo = f.GetType().GetField("msgbox_text", Any)
            If boxText IsNot Nothing Then text = f.Text & ": " & CStr(boxText.GetValue(f))
            If Answer IsNot Nothing AndAlso Answer(f) Then
                Shown.Add(f.GetType().Name & "|" & text & "|" & wizards)
            ElseIf TypeOf f Is frmInfo OrElse boxText IsNot Nothing Then
                Shown.Add(f.GetType().Name & "|" & text & "|" & wizards)
                f.Close()
            End If
        Next
    End Sub

    ''' <summary>Picks a folder in the open FolderBrowserDialog and confirms it, as a user does.</summary>
    Function PickFolder(f As Form, folder As String) As Boolean
        Dim tree As Control = Descendants(f).FirstOrDefault(Function(c) c.GetType().Name = "FolderBrowserTreeView")
        If tree Is Nothing Then Return False
        Dim dialog As Object = tree.GetType().GetField("parentDialog", Any).GetValue(tree)
        dialog.GetType().GetMethod("OnClickOKButton", Any).Invoke(dialog, {Nothing, EventArgs.Empty})
        dialog.GetType().GetField("selectedPath", Any).SetValue(dialog, folder)
        Return True
    End Function

    Function Descendants(c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control)().SelectMany(Function(child) {child}.Concat(Descendants(child)))
    End Function

    ''' <summary>From the intro page through the accepted licence, as a user clicks.</summary>
    Sub AcceptLicence(w As Form2)
        w.btn_Intro_Next.PerformClick()
        w.rb_lic_accept.PerformClick()
        w.btn_lic_next.PerformClick()
    End Sub

    ''' <summary>Past the licence and the one CAD found to the folder page, where target is picked.</summary>
    Sub PickInstallFolder(w As Form2, target As String)
        AcceptLicence(w)
        w.btn_oneCAD_Next.PerformClick()
        Answer = Function(f) PickFolder(f, target)
        w.btn_ChoseFldr_setFldr.PerformClick()
    End Sub

    Function Page(w As Form2) As String
        Return w.mainTabLabel.SelectedTab.Name
    End Function
End Module

Friend Module Clicks
    ''' <summary>Raises Click on a control that has no PerformClick (labels, pictures, links), as a mouse click does.</summary>
    Sub ClickOn(c As Control)
        Try
            GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(c, {EventArgs.Empty})
        Catch ex As Reflection.TargetInvocationException
            Throw ex.InnerException
        End Try
    End Sub
End Module
