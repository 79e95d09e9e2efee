Imports System.Windows.Forms

' Shared set-up for the tests: a registry of their own, set up as the installer leaves it, and a
' watcher that answers the program's message boxes and keeps what they said.
Public Module TestEnvironment
    Public ReadOnly RegistryFolder As String = IO.Path.Combine(IO.Path.GetTempPath(), "excel2010-tests-" & Process.GetCurrentProcess().Id)
    Public ReadOnly Messages As New List(Of String)
    Public Answer As DialogResult = DialogResult.Yes
    Private WithEvents Watcher As Timer

    Sub New()
        Environment.SetEnvironmentVariable("MONO_REGISTRY_PATH", RegistryFolder)
    End Sub

    ' The installer's key, as the setup stand-in creates it.
    Public Sub Install()
        Microsoft.Win32.Registry.LocalMachine.CreateSubKey("Software\LORVONEX\MOS\Excel2010").Close()
    End Sub

    Public Sub Uninstall()
        Microsoft.Win32.Registry.LocalMachine.DeleteSubKeyTree("Software\LORVONEX\MOS\Excel2010", False)
    End Sub

    ' Starts the program as frmMenu's Load does, with the key in place.
    Public Sub StartProgram()
        Install()
        WatchDialogs()
        Assert.True(basMain.Main(), String.Join("|", Messages))
    End Sub

    ' Starts the program as a user does: the menu opens and its Load runs Main.
    Public Sub StartMenu()
        ' What an earlier test left open is put away.
        For Each Shown As Form In Application.OpenForms.Cast(Of Form).ToList()
            Shown.Hide()
        Next
        Global.EXCEL2010.My.MyProject.Forms.frmMenu = Nothing
        Install()
        WatchDialogs()
        Global.EXCEL2010.My.MyProject.Forms.frmMenu.Show()
        Pump(0.2)
    End Sub

    ' Puts e01-17's answer into the open workbook: D9 holds the IF formula and shows \0, the cells
    ' around it are empty.
    Public Sub AnswerE0117()
        Dim Sheet As Object = ExcelControl.MyApp.Worksheets(1)
        For Row As Integer = 8 To 10
            For Column As Integer = 3 To 5
                Sheet.Cells(Row, Column).Formula = ""
            Next
        Next
        Sheet.Range("D9").Formula = "=IF(D7>=10000,0,600)"
        Sheet.Range("D9").Text = "\0"
    End Sub

    Public Sub WatchDialogs()
        Messages.Clear()
        If Watcher Is Nothing Then Watcher = New Timer With {.Interval = 100, .Enabled = True}
    End Sub

    Private Sub Watcher_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Watcher.Tick
        For Each Dialog As Form In Application.OpenForms.Cast(Of Form).ToList()
            If Dialog.GetType().Name <> "MessageBoxForm" Then Continue For
            Dim TextField = Dialog.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            Messages.Add(CStr(TextField.GetValue(Dialog)))
            Dialog.DialogResult = Answer
        Next
    End Sub

    ' Xvfb has no window manager to activate a form that is shown; this raises its Activated as
    ' one would.
    Public Sub Activated(ByVal Shown As Form)
        GetType(Form).GetMethod("OnActivated", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Shown, {EventArgs.Empty})
    End Sub

    ' A click on a control that has no PerformClick, such as a label.
    Public Sub Click(ByVal Clicked As Control, Optional ByVal Args As EventArgs = Nothing)
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Clicked, {If(Args, EventArgs.Empty)})
    End Sub

    Private Declare Function dup Lib "libc" (ByVal fd As Integer) As Integer
    Private Declare Function dup2 Lib "libc" (ByVal oldfd As Integer, ByVal newfd As Integer) As Integer
    Private Declare Function open Lib "libc" (ByVal path As String, ByVal flags As Integer, ByVal mode As Integer) As Integer
    Private Declare Function close Lib "libc" (ByVal fd As Integer) As Integer

    ' What native code (the Windows stand-in, or a program started meanwhile) writes to the file
    ' descriptor while the action runs and for a while after it.
    Public Function NativeOutput(ByVal Descriptor As Integer, ByVal Action As Action, Optional ByVal Seconds As Double = 0) As String
        Dim Captured As String = IO.Path.GetTempFileName()
        Dim Saved As Integer = dup(Descriptor)
        Dim Target As Integer = open(Captured, 1 Or 512, 0)
        dup2(Target, Descriptor)
        close(Target)
        Try
            Action()
            Pump(Seconds)
        Finally
            dup2(Saved, Descriptor)
            close(Saved)
        End Try
        Return IO.File.ReadAllText(Captured)
    End Function

    ' Lets the timers of the program and of the watcher run.
    Public Sub Pump(ByVal Seconds As Double)
        MOSCommon.MOSCommon.WaitSecond(Seconds)
    End Sub
End Module
