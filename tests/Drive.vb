Imports System.Reflection

' The forms need one thread and one display: the tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives AeroForm as a player does: raises its controls' events, lets its timers tick and answers
''' its message boxes. HOME points at a temporary folder (the test command sets it), so the save
''' file lives there.
''' </summary>
Module Drive
    Private Const Hidden As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance

    Public ReadOnly SaveFile As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), "BraraVex Interactive", "DesShooter", "User.ini")

    ''' <summary>A new main menu, shown, with no save file unless one is written first.</summary>
    Public Function OpenMenu(Optional keepSave As Boolean = False) As PelviRel.AeroForm
        If Not keepSave AndAlso File.Exists(SaveFile) Then File.Delete(SaveFile)
        Dim form As New PelviRel.AeroForm
        form.Show()
        Application.DoEvents()
        Return form
    End Function

    ''' <summary>Lets the message loop run, as the program's own does between a player's actions.</summary>
    Public Sub Pump(milliseconds As Integer)
        Dim until = Now.AddMilliseconds(milliseconds)
        Do While Now < until
            Application.DoEvents()
            Threading.Thread.Sleep(5)
        Loop
    End Sub

    Private Declare Function dup Lib "libc" (fd As Integer) As Integer
    Private Declare Function dup2 Lib "libc" (fd As Integer, fd2 As Integer) As Integer
    Private Declare Function open Lib "libc" (path As String, flags As Integer, mode As Integer) As Integer
    Private Declare Function close Lib "libc" (fd As Integer) As Integer

    ''' <summary>What native code, such as the stand-ins, writes to stderr while the action runs.</summary>
    Public Function NativeStderr(action As Action) As String
        Dim capture = Path.GetTempFileName()
        Dim saved = dup(2)
        Dim file = open(capture, 1, 0)
        dup2(file, 2)
        close(file)
        Try
            action()
        Finally
            dup2(saved, 2)
            close(saved)
        End Try
        Return IO.File.ReadAllText(capture)
    End Function

    Public Function Field(target As Object, name As String) As Object
        Return target.GetType().GetField(name, Hidden).GetValue(target)
    End Function

    Public Sub SetField(target As Object, name As String, value As Object)
        target.GetType().GetField(name, Hidden).SetValue(target, value)
    End Sub

    ''' <summary>Raises an event the way the control itself does, through its On... method.</summary>
    Public Sub Raise(target As Object, onMethod As String, Optional e As EventArgs = Nothing)
        If e Is Nothing Then e = EventArgs.Empty
        target.GetType().GetMethod(onMethod, Hidden, Nothing, {e.GetType()}, Nothing).Invoke(target, {e})
    End Sub

    Public Sub Click(control As Control)
        Raise(control, "OnClick")
    End Sub

    Public Sub Tick(timer As Timer)
        Raise(timer, "OnTick")
    End Sub

    Public Sub Press(control As Control)
        Raise(control, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 10, 10, 0))
    End Sub

    Public Sub Release(control As Control)
        Raise(control, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 10, 10, 0))
    End Sub

    Public Sub Type(form As Form, keys As String)
        For Each key As Char In keys
            Hit(form, CType([Enum].Parse(GetType(Keys), key), Keys))
        Next
    End Sub

    Public Sub Hit(form As Form, key As Keys)
        Raise(form, "OnKeyDown", New KeyEventArgs(key))
    End Sub

    ''' <summary>The placeholder pictures differ only in their shade of grey.</summary>
    Public Function SamePicture(shown As Image, expected As Image) As Boolean
        Return CType(shown, Bitmap).GetPixel(0, 0) = CType(expected, Bitmap).GetPixel(0, 0)
    End Function

    ''' <summary>
    ''' Runs the action, answers the message box it shows and returns that box's text; Nothing when
    ''' no box was shown.
    ''' </summary>
    Public Function Answering(answer As DialogResult, action As Action) As String
        Dim text As String = Nothing
        Dim watcher As New Timer With {.Interval = 50}
        AddHandler watcher.Tick,
            Sub()
                For Each box As Form In Application.OpenForms
                    If box.GetType().Name = "MessageBoxForm" Then
                        watcher.Stop()
                        text = box.GetType().GetField("msgbox_text", Hidden).GetValue(box)
                        box.DialogResult = answer
                        Exit For
                    End If
                Next
            End Sub
        watcher.Start()
        action()
        watcher.Dispose()
        Return text
    End Function
End Module
