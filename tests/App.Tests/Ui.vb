Imports System.Threading
Imports System.Collections.Concurrent

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Test helper: the program runs its windows on one thread, so every test's window work is queued
''' to one thread here too, which pumps messages while a test waits.
''' </summary>
Public Module Ui
    Private ReadOnly work As New BlockingCollection(Of Action)
    Private uiThread As Thread
    ''' <summary>Dialog answerers still waiting; a test's answerers end with its window.</summary>
    Private ReadOnly answerers As New List(Of Windows.Forms.Timer)
    Private stuck As Boolean

    Public Sub Run(ByVal body As Action)
        If Thread.CurrentThread Is uiThread Then
            body()
            Return
        End If
        If uiThread Is Nothing Then
            uiThread = New Thread(Sub()
                                      For Each a As Action In work.GetConsumingEnumerable()
                                          a()
                                      Next
                                  End Sub)
            uiThread.SetApartmentState(ApartmentState.STA)
            uiThread.IsBackground = True
            uiThread.Start()
        End If
        If stuck Then Throw New TimeoutException("An earlier test left the window thread in a dialog")
        Dim failure As Exception = Nothing
        Using done As New ManualResetEventSlim()
            work.Add(Sub()
                         Try
                             body()
                         Catch ex As Exception
                             failure = ex
                         End Try
                         done.Set()
                     End Sub)
            stuck = Not done.Wait(60000)
            If stuck Then Throw New TimeoutException("The window thread did not come back (a dialog left open?)")
        End Using
        If failure IsNot Nothing Then Throw New Exception(failure.ToString(), failure)
    End Sub

    ''' <summary>Processes window messages until the condition holds or the time is up.</summary>
    Public Function WaitFor(ByVal condition As Func(Of Boolean), Optional ByVal ms As Integer = 5000) As Boolean
        Dim clock = Diagnostics.Stopwatch.StartNew()
        Do
            Application.DoEvents()
            If condition() Then Return True
            Thread.Sleep(10)
        Loop While clock.ElapsedMilliseconds < ms
        Return condition()
    End Function

    Public Sub Pump(ByVal ms As Integer)
        WaitFor(Function() False, ms)
    End Sub

    ''' <summary>
    ''' Whether the program sets up the Windows 7 taskbar here: it joins the system's major and
    ''' minor version and wants 61 or more (Mono reports the kernel's version).
    ''' </summary>
    Public Function HasTaskbar() As Boolean
        Dim v = Environment.OSVersion.Version
        Return CInt(Left(CStr(v.Major) & CStr(v.Minor), 2)) >= 61
    End Function

    ''' <summary>The program's main window, created and shown as My.Application does.</summary>
    Public Function StartForm(Optional ByVal fileOpen As String = "", Optional ByVal runCommand As String = "") As main_form
        main_form.FileOpen = fileOpen
        main_form.RunCommand = runCommand
        Dim f As main_form = My.MyProject.Forms.main_form
        f.Show()
        Pump(700)
        Return f
    End Function

    ''' <summary>Runs a test's window work on a started main form, which is closed afterwards.</summary>
    Public Sub WithForm(ByVal body As Action(Of main_form), Optional ByVal fileOpen As String = "", Optional ByVal runCommand As String = "")
        Run(Sub()
                Dim f = StartForm(fileOpen, runCommand)
                Try
                    body(f)
                Finally
                    CloseForm(f)
                End Try
            End Sub)
    End Sub

    Public Sub CloseForm(ByVal f As main_form)
        If Not f.IsDisposed Then f.Close()
        Pump(50)
        For Each t In answerers
            t.Dispose()
        Next
        answerers.Clear()
        main_form.gif = Nothing
        main_form.FileOpen = ""
        main_form.RunCommand = ""
    End Sub

    ''' <summary>Acts on the next window that opens and matches, as a user would on a dialog.</summary>
    ''' <remarks>The timer goes on ticking a while after, since a modal loop notices its closed
    ''' dialog only on its next message.</remarks>
    Public Sub WhenOpen(ByVal matches As Func(Of Form, Boolean), ByVal act As Action(Of Form))
        Dim t As New Windows.Forms.Timer With {.Interval = 50}
        answerers.Add(t)
        Dim ticksLeft As Integer = -1
        AddHandler t.Tick, Sub()
                               If ticksLeft >= 0 Then
                                   ticksLeft -= 1
                                   If ticksLeft < 0 Then t.Dispose()
                                   Return
                               End If
                               For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray()
                                   If f.Visible AndAlso matches(f) Then
                                       ticksLeft = 10
                                       act(f)
                                       Exit For
                                   End If
                               Next
                           End Sub
        t.Start()
    End Sub

    ''' <summary>Answers the next message box with the button that has this text; returns what it said.</summary>
    Public Function AnswerMessage(ByVal button As String) As Func(Of String)
        Dim said As String = Nothing
        WhenOpen(Function(f) f.GetType().Name = "MessageBoxForm",
                 Sub(f)
                     said = CStr(Field(f, "msgbox_text"))
                     Press(f, button)
                 End Sub)
        Return Function() said
    End Function

    ''' <summary>For the next few seconds, answers every message box with Yes or OK; returns their texts.</summary>
    Public Function AnswerAll(Optional ByVal ms As Integer = 5000) As List(Of String)
        Dim said As New List(Of String)
        Dim clock = Diagnostics.Stopwatch.StartNew()
        Dim t As New Windows.Forms.Timer With {.Interval = 50}
        answerers.Add(t)
        AddHandler t.Tick, Sub()
                               If clock.ElapsedMilliseconds > ms Then
                                   t.Stop()
                                   t.Dispose()
                                   Return
                               End If
                               For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray()
                                   If f.Visible AndAlso f.GetType().Name = "MessageBoxForm" Then
                                       said.Add(CStr(Field(f, "msgbox_text")))
                                       Dim buttons = f.Controls.OfType(Of Button)().Select(Function(b) b.Text.Replace("&", "")).ToList()
                                       Press(f, If(buttons.Contains("Yes"), "Yes", "OK"))
                                   End If
                               Next
                           End Sub
        t.Start()
        Return said
    End Function

    Public Sub Press(ByVal parent As Control, ByVal text As String)
        For Each c As Control In parent.Controls
            If TypeOf c Is Button AndAlso c.Text.Replace("&", "") = text Then
                DirectCast(c, Button).PerformClick()
                Exit Sub
            End If
            Press(c, text)
        Next
    End Sub

    ''' <summary>Answers the next file dialog with this path and the button with this text.</summary>
    Public Sub AnswerFile(ByVal path As String, ByVal button As String)
        WhenOpen(Function(f) f.GetType().Name = "DialogForm" AndAlso f.Controls.OfType(Of Button)().Any(Function(b) b.Text = button),
                 Sub(f)
                     f.Controls.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown AndAlso c.GetType() Is GetType(ComboBox)).Text = path
                     Press(f, button)
                 End Sub)
    End Sub

    ''' <summary>A key press as the window gets it: menu shortcuts first, then KeyDown.</summary>
    Public Sub Key(ByVal f As Form, ByVal keys As Keys)
        Dim args As Object() = {New Message With {.HWnd = f.Handle, .Msg = &H100}, keys}
        If Not CBool(Call_(f, "ProcessCmdKey", args)) Then Call_(f, "OnKeyDown", New KeyEventArgs(keys))
        Application.DoEvents()
    End Sub

    ''' <summary>Raises what Windows Forms raises for user input (OnMouseDown, OnDragDrop...).</summary>
    Public Function Call_(ByVal target As Object, ByVal name As String, ByVal ParamArray args As Object()) As Object
        Dim t As Type = target.GetType()
        Do
            Dim m = t.GetMethod(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance Or Reflection.BindingFlags.DeclaredOnly)
            If m IsNot Nothing Then Return m.Invoke(target, args)
            t = t.BaseType
        Loop
    End Function

    ''' <summary>A private field of the form, for what the window shows only by drawing.</summary>
    Public Function Field(ByVal target As Object, ByVal name As String) As Object
        Return target.GetType().GetField(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(target)
    End Function

    ''' <summary>A fresh folder of GIFs whose names, sizes and dates sort in three different orders.</summary>
    Public Function GifFolder(ByVal name As String, ByVal ParamArray gifs As String()) As String()
        Dim dir = Path.Combine(Path.GetTempPath(), name)
        If Directory.Exists(dir) Then Directory.Delete(dir, True)
        Directory.CreateDirectory(dir)
        Dim paths As New List(Of String)
        For i As Integer = 0 To gifs.Length - 1
            Dim p = MakeGif(Path.Combine(dir, gifs(i)), 2, 5, CByte(40 * (((i + 2) Mod gifs.Length) + 1)))
            File.SetLastWriteTime(p, New DateTime(2020, 1, 1).AddDays(gifs.Length - i))
            paths.Add(p)
        Next
        Return paths.ToArray()
    End Function

    Public Sub WithSettings(ByVal settings As String, ByVal body As Action(Of main_form), Optional ByVal fileOpen As String = "")
        Dim ini = main_form.SettingsPath().Replace("\", "/")
        File.WriteAllText(ini, "[Settings]" & vbCrLf & settings.Replace(";", vbCrLf) & vbCrLf)
        Try
            WithForm(body, fileOpen)
        Finally
            File.Delete(ini)
        End Try
    End Sub

    ''' <summary>A GIF with the given frames, each a solid colour, with delays in 1/100 s.</summary>
    Public Function MakeGif(ByVal path As String, ByVal frames As Integer, Optional ByVal delay As Integer = 5, Optional ByVal size As Byte = 16) As String
        Dim data As New List(Of Byte)(New Byte() {&H47, &H49, &H46, &H38, &H39, &H61, size, 0, size, 0, &HF1, 0, 0,
                                                  255, 0, 0, 0, 0, 255, 0, 255, 0, 255, 255, 255,
                                                  &H21, &HFF, 11, &H4E, &H45, &H54, &H53, &H43, &H41, &H50, &H45, &H32, &H2E, &H30, 3, 1, 0, 0, 0})
        For i As Integer = 0 To frames - 1
            data.AddRange(New Byte() {&H21, &HF9, 4, 0, CByte(delay), 0, 0, 0, &H2C, 0, 0, 0, 0, size, 0, size, 0, 0})
            ' LZW data: minimum code size 2, then every pixel in colour (i mod 4).
            data.AddRange(Lzw(CByte(i Mod 4), CInt(size) * size))
        Next
        data.Add(&H3B)
        File.WriteAllBytes(path, data.ToArray())
        Return path
    End Function

    Private Function Lzw(ByVal colour As Byte, ByVal pixels As Integer) As Byte()
        ' Code size 3 bits throughout: clear (4), then one literal per pixel with a clear every
        ' few codes so the table never grows past 3-bit codes, then end (5).
        Dim codes As New List(Of Integer)
        For p As Integer = 0 To pixels - 1
            If p Mod 2 = 0 Then codes.Add(4)
            codes.Add(colour)
        Next
        codes.Add(5)
        Dim bits As New List(Of Byte)
        Dim acc As Integer = 0, n As Integer = 0
        For Each c As Integer In codes
            acc = acc Or (c << n)
            n += 3
            While n >= 8
                bits.Add(CByte(acc And 255))
                acc >>= 8
                n -= 8
            End While
        Next
        If n > 0 Then bits.Add(CByte(acc And 255))
        Dim result As New List(Of Byte) From {2}
        For i As Integer = 0 To bits.Count - 1 Step 255
            Dim len As Integer = Math.Min(255, bits.Count - i)
            result.Add(CByte(len))
            result.AddRange(bits.GetRange(i, len))
        Next
        result.Add(0)
        Return result.ToArray()
    End Function
End Module
