' Stand-in for Windows Script Host, which can't be had here: the two objects that F_Main creates with
' CreateObject("wscript.network") and CreateObject("Scripting.FileSystemObject"), called members only.
Imports System.Runtime.InteropServices

Namespace IWshRuntimeLibrary

    <ProgId("wscript.network")>
    Public Class WshNetwork
        ''' <summary>The account's user name.</summary>
        Public ReadOnly Property UserName As String
            Get
                Return Environment.UserName
            End Get
        End Property
    End Class

    <ProgId("Scripting.FileSystemObject")>
    Public Class FileSystemObject
        Public Function GetDrive(ByVal driveSpec As String) As Drive
            Return New Drive()
        End Function
    End Class

    Public Class Drive
        ''' <summary>A number read from this machine: the first eight hex digits of its machine id.</summary>
        Public ReadOnly Property SerialNumber As Integer
            Get
                Dim id As String = "0"
                For Each path In {"/etc/machine-id", "/var/lib/dbus/machine-id"}
                    If IO.File.Exists(path) Then id = IO.File.ReadAllText(path).Trim() : Exit For
                Next
                Return Convert.ToInt32(Left(id.PadRight(8, "0"c), 8), 16)
            End Get
        End Property
    End Class

End Namespace
