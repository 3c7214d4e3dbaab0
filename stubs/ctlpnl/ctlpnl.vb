' Stand-in for the device's control panel \Windows\ctlpnl.exe, which only the device has.
' The program starts it as "ctlpnl.exe cplmain.cpl,APPLET[,TAB]"; it says which applet and tab were asked for.
' Under MONO_IOMAP=all the program's \Windows\ctlpnl.exe is /Windows/ctlpnl.exe: copy ctlpnl.exe there.
Module Ctlpnl
    Sub Main(ByVal args As String())
        Dim parts As String() = String.Join(" ", args).Split(","c)
        MsgBox("控制面板 " & parts(0) & vbNewLine & "applet " & If(parts.Length > 1, parts(1), "?") & If(parts.Length > 2, ", tab " & parts(2), ""), MsgBoxStyle.Information, "ctlpnl")
    End Sub
End Module
