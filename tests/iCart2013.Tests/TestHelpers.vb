Imports System.Collections.Generic
Imports System.Linq

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Answers the modal dialogs (ShowDialog, MsgBox) that the program opens while a test runs, the
''' way a user would: a timer on the test's own thread runs inside the dialog's message loop.
''' </summary>
Public Class DialogAnswerer
    Implements IDisposable

    Private ReadOnly timer As New Timer With {.Interval = 100}
    Private ReadOnly answer As Func(Of Form, Boolean)
    ''' <summary>The texts (labels and title) of every dialog answered, in order.</summary>
    Public ReadOnly Seen As New List(Of String)

    ''' <param name="answer">Given each open modal form; returns True once it has answered it.</param>
    Public Sub New(ByVal answer As Func(Of Form, Boolean))
        Me.answer = answer
        AddHandler timer.Tick, AddressOf Tick
        timer.Start()
    End Sub

    ''' <summary>Answers every dialog by clicking the first button whose text is one of the given ones.</summary>
    Public Sub New(ByVal ParamArray buttons As String())
        Me.New(Function(f) buttons.Any(Function(b) Click(f, b)))
    End Sub

    Private Sub Tick(ByVal sender As Object, ByVal e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If f.Visible AndAlso f.Modal Then
                Dim text As String = TextOf(f)
                If answer(f) Then Seen.Add(text)
            End If
        Next
    End Sub

    ''' <summary>The form's title and the texts of its labels, one a line.</summary>
    Public Shared Function TextOf(ByVal c As Control) As String
        Dim texts As New List(Of String) From {c.Text}
        For Each child As Control In c.Controls
            If TypeOf child Is Label OrElse child.GetType().Name.Contains("Label") OrElse child.Controls.Count > 0 Then texts.Add(TextOf(child))
        Next
        Return String.Join(vbLf, texts.Where(Function(t) t <> ""))
    End Function

    ''' <summary>Clicks the button of the form whose text is the given one; False when there is none.</summary>
    Public Shared Function Click(ByVal f As Control, ByVal buttonText As String) As Boolean
        For Each child As Control In f.Controls
            If TypeOf child Is Button AndAlso child.Text.Replace("&", "") = buttonText Then
                DirectCast(child, Button).PerformClick()
                Return True
            End If
            If Click(child, buttonText) Then Return True
        Next
        Return False
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        timer.Dispose()
    End Sub
End Class

Public Module TestHelpers

    ''' <summary>Makes a fresh, empty local database from the program's schema script, as the build does.</summary>
    Public Sub MakeLocalDatabase(ByVal sdf As String)
        Dim bin As String = IO.Path.GetDirectoryName(GetType(iCart2013.FormMain).Assembly.Location)
        Using p As Process = Process.Start(New ProcessStartInfo("mono", "sdfmake.exe """ & sdf & """ ds_shop.sql") With {.WorkingDirectory = bin, .UseShellExecute = False})
            p.WaitForExit()
        End Using
    End Sub

    ''' <summary>A small PNG picture (6x4) for the products' Image column.</summary>
    Public Function MakePicture() As Byte()
        Using b As New Bitmap(6, 4), ms As New IO.MemoryStream()
            b.Save(ms, Imaging.ImageFormat.Png)
            Return ms.ToArray()
        End Using
    End Function

    ''' <summary>Lets the forms work (timers, threads reporting back) until the condition holds or the time is up.</summary>
    Public Function WaitUntil(ByVal condition As Func(Of Boolean), Optional ByVal seconds As Integer = 10) As Boolean
        Dim until As DateTime = DateTime.Now.AddSeconds(seconds)
        Do Until condition()
            If DateTime.Now > until Then Return False
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
        Return True
    End Function
End Module
