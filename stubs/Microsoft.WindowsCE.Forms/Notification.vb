' Stand-in for the device shell's Microsoft.WindowsCE.Forms (Notification and
' SystemSettings.ScreenOrientation), which exists only on Windows Mobile. A Notification made
' visible shows its text in a small window, closed by a tap; the screen orientation is only kept.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms

Namespace Microsoft.WindowsCE.Forms

    Public Class Notification
        Inherits Component

        Private textValue As String = ""
        Private shown As Form

        Public Property Text() As String
            Get
                Return textValue
            End Get
            Set(ByVal value As String)
                textValue = value
                If shown IsNot Nothing Then shown.Controls(0).Text = value
            End Set
        End Property

        Public Property Caption() As String = ""

        Public Property Visible() As Boolean
            Get
                Return shown IsNot Nothing
            End Get
            Set(ByVal value As Boolean)
                If value And shown Is Nothing Then
                    shown = New Form With {.Text = Caption, .TopMost = True, .ShowInTaskbar = False, .Size = New Size(220, 90)}
                    shown.Controls.Add(New Label With {.Text = textValue, .Dock = DockStyle.Fill})
                    AddHandler shown.Controls(0).Click, Sub() Visible = False
                    AddHandler shown.FormClosed, Sub() shown = Nothing
                    shown.Show()
                ElseIf Not value And shown IsNot Nothing Then
                    shown.Close()
                End If
            End Set
        End Property
    End Class

    Public Enum ScreenOrientation
        Angle0 = 0
        Angle90 = 90
        Angle180 = 180
        Angle270 = 270
    End Enum

    Public NotInheritable Class SystemSettings
        Public Shared Property ScreenOrientation() As ScreenOrientation = ScreenOrientation.Angle0
    End Class
End Namespace
