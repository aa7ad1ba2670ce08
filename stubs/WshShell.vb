' Stand-in for the Windows Script Host's "WScript.Shell" COM object, for this Linux host, where there
' is no COM: CreateObject("WScript.Shell") makes this class. Only what Options.StartUpAddDel calls:
' CreateShortcut, and the shortcut's properties and Save, which writes them as a small text file.
<System.Runtime.InteropServices.ProgId("WScript.Shell")>
Public Class WshShell
    Public Function CreateShortcut(ByVal PathLink As String) As WshShortcut
        Return New WshShortcut With {.FullName = PathLink}
    End Function
End Class

Public Class WshShortcut
    Public FullName, TargetPath, Description, IconLocation, WorkingDirectory As String

    Public Sub Save()
        IO.File.WriteAllLines(FullName, {"[Shortcut]", "TargetPath=" & TargetPath, "Description=" & Description,
                                         "IconLocation=" & IconLocation, "WorkingDirectory=" & WorkingDirectory})
    End Sub
End Class
