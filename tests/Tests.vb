Imports System.Drawing
Imports System.IO
Imports System.Reflection
Imports System.Runtime.ExceptionServices
Imports System.Threading
Imports System.Windows.Forms
Imports DontSpy
Imports xcore.core
Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class Tests

    Private Shared ReadOnly Here As String = AppDomain.CurrentDomain.BaseDirectory
    Private Shared ReadOnly MultiIco As String = Path.Combine(Here, "multi.ico")

    ' Runs steps on a UI thread of its own, handing each modal dialog that opens to seen and
    ' answering it OK; gives back the text and caption of each message box.
    Private Shared Function Run(ByVal steps As Action, Optional ByVal seen As Action = Nothing) As List(Of String())
        ' Both lists are written on the UI thread and read only after Join returns, so the test
        ' thread sees their final state.
        Dim boxes As New List(Of String()), failure As ExceptionDispatchInfo = Nothing
        Dim ui As New Thread(Sub()
            ' A modal dialog runs its own message loop inside ShowDialog, so this timer keeps
            ' ticking while steps is blocked there; every 100 ms it answers whatever modal form is
            ' open.
            Dim answer As New System.Windows.Forms.Timer With {.Interval = 100, .Enabled = True}
            AddHandler answer.Tick, Sub()
                For Each dialog As Form In Application.OpenForms.Cast(Of Form).Where(Function(f) f.Modal).ToList()
                    ' Only forms whose type has this non-public field are recorded as message
                    ' boxes; other modal forms, such as the picker dialog, are answered OK but not
                    ' recorded.
                    Dim text As FieldInfo = dialog.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                    If text IsNot Nothing Then boxes.Add({CStr(text.GetValue(dialog)), dialog.Text})
                    If seen IsNot Nothing Then seen()
                    ' Setting DialogResult on a modal form closes it and makes its ShowDialog
                    ' return OK.
                    dialog.DialogResult = DialogResult.OK
                Next
            End Sub
            ' Exceptions from steps, including failed asserts, are captured here and rethrown on
            ' the test thread with their original stack trace.
            Try
                steps()
            Catch ex As Exception
                failure = ExceptionDispatchInfo.Capture(ex)
            End Try
            answer.Dispose()
            ' Application.OpenForms is shared across the process, and later tests call Single on
            ' it, so any form left open would break them.
            For Each open As Form In Application.OpenForms.Cast(Of Form).ToList()
                open.Close()
            Next
        End Sub)
        ui.Start()
        ' The 60-second limit turns a dialog that never closes into a test failure instead of a
        ' hang.
        Assert.True(ui.Join(60000), "the UI thread did not finish")
        If failure IsNot Nothing Then failure.Throw()
        Return boxes
    End Function

    <Fact>
    Public Sub StartShowsTheSplashAndClosingItEnds()
        Dim product As String = Nothing
        Run(Sub()
            ' Program.Main blocks in Application.Run. This timer is made first on the same thread,
            ' so it fires inside that loop. It stops itself, reads the splash label and closes the
            ' splash, which must end Run for Main to return.
            Dim closer As New System.Windows.Forms.Timer With {.Interval = 500, .Enabled = True}
            AddHandler closer.Tick, Sub()
                closer.Stop()
                ' Cast(Of frmSplash) with Single also checks that the splash is the only open
                ' form.
                Dim shown As frmSplash = Application.OpenForms.Cast(Of frmSplash).Single()
                product = shown.lblProduct.Text
                shown.Close()
            End Sub
            Program.Main()
        End Sub)
        Assert.Equal("DontSpy", product)
    End Sub

    <Fact>
    Public Sub TypedKeyIsRefusedAndTheSplashStays()
        Dim boxes = Run(Sub()
            Dim splash As New frmSplash
            ' Passing False makes the splash the main form without closing anything. CheckKey
            ' refuses every key, so the click reaches Case Else and shows BADKEY.
            AppContext.SwitchTo(splash, False)
            splash.txtKey.Text = "ABCD-1234-EFGH"
            splash.btnRegister.PerformClick()
            Assert.Same(splash, Application.OpenForms.Cast(Of Form).Single())
        End Sub)
        Assert.Equal(Global.DontSpy.My.Resources.BADKEY, boxes.Single()(0))
    End Sub

    <Fact>
    Public Sub AcceptedKeyThanksThenSwitchesToTheMainWindow()
        Dim mainDuringThanks As Boolean = True
        Dim boxes = Run(Sub()
            Dim splash As New frmSplash
            AppContext.SwitchTo(splash, False)
            ' The hook is called directly because no typed key is ever accepted. The seen callback
            ' runs while the thanks box is open and records whether frmMain already exists. The
            ' asserts require the thanks to come before the switch.
            programRegister()
            Assert.Equal("DontSpy", DirectCast(AppContext.Current.MainForm, frmMain).Text)
            Assert.True(splash.IsDisposed)
        End Sub, Sub() mainDuringThanks = Application.OpenForms.OfType(Of frmMain).Any())
        Assert.Equal("Thank you for registering your copy of DontSpy!", boxes.Single()(0))
        Assert.False(mainDuringThanks)
    End Sub

    <Fact>
    Public Sub ExpiredAndOldKeysTellTheUserAndLeaveTheWindow()
        Dim boxes = Run(Sub()
            Dim splash As New frmSplash
            AppContext.SwitchTo(splash, False)
            ' The hooks run in this order, and the test at the end of this method checks that the
            ' two box texts appear in the same order.
            programRegister_EXPIRED()
            oldKey("OLD-KEY")
            Assert.True(splash.Visible)
        End Sub)
        Assert.Equal({"Your key has expired and must be upgraded for to restore full access.", "Your unlock code is for a previous version."}, boxes.Select(Function(box) box(0)))
    End Sub

    ' Picks file at index with Button1 of the Test window that the main window opens; gives the
    ' message boxes and the Test.ico written, or Nothing.
    Private Shared Function SaveIcon(ByVal file As String, ByVal index As Integer, ByRef boxes As List(Of String())) As Byte()
        Dim saved As String = Path.Combine(Application.StartupPath, "Test.ico")
        ' Deleting the file first means a Test.ico left from an earlier run can't pass as this
        ' run's result.
        IO.File.Delete(saved)
        boxes = Run(Sub()
            Dim main As New frmMain
            main.Show()
            main.btnIcons.PerformClick()
            ' OwnedForms finds the window because btnIcons_Click shows it with the main window as
            ' owner.
            Dim window As Test = main.OwnedForms.Cast(Of Test).Single()
            ' The picker's modal form starts with these values and is answered OK, so RunDialog
            ' hands them back unchanged.
            window.IconPickerDialog1.Filename = file
            window.IconPickerDialog1.IconIndex = index
            window.Button1.PerformClick()
        End Sub)
        Return If(IO.File.Exists(saved), IO.File.ReadAllBytes(saved), Nothing)
    End Function

    <Fact>
    Public Sub IcoFileAndExecutableIconAreSavedWithTheirImages()
        Dim upperCase As String = Path.Combine(Path.GetTempPath(), "Multi.ICO"), boxes As List(Of String()) = Nothing
        ' The copy gives the same .ico a name and extension whose case differs from multi.ico.
        File.Copy(MultiIco, upperCase, True)
        For Each pick In {upperCase, Path.Combine(Here, "DontSpy.Tests.dll")}
            Assert.Equal(File.ReadAllBytes(MultiIco), SaveIcon(pick, 0, boxes))
            Assert.Empty(boxes)
        Next
    End Sub

    <Fact>
    Public Sub FileThatGivesNoIconShowsTheErrorAndSavesNothing()
        Dim notes As String = Path.Combine(Path.GetTempPath(), "notes.txt"), boxes As List(Of String()) = Nothing
        File.WriteAllText(notes, "no icon here")
        ' A text file at index 0 and the test DLL at index 1 must each give a box with this
        ' caption and leave no Test.ico.
        For Each pick In {Tuple.Create(notes, 0), Tuple.Create(Path.Combine(Here, "DontSpy.Tests.dll"), 1)}
            Assert.Null(SaveIcon(pick.Item1, pick.Item2, boxes))
            Assert.Equal("IconExtractor Demo - Error", boxes.Single()(1))
        Next
    End Sub

    <Fact>
    Public Sub SplitIconGivesAnIconForEachImage()
        Dim parts As Icon() = IconExtractor.IconExtractor.SplitIcon(New Icon(MultiIco))
        ' multi.ico is expected to hold two images, 16 and 32 pixels wide, in that directory
        ' order.
        Assert.Equal({16, 32}, parts.Select(Function(part) part.Width))
    End Sub

End Class
