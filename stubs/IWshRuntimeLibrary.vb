' Stand-in for the Windows Script Host runtime library (IWshRuntimeLibrary, the
' Scripting.FileSystemObject of scrrun.dll), which does not exist here. It is a stand-in: it does
' the folder and drive work the programs ask of it through System.IO.
Imports System.Runtime.InteropServices

Namespace IWshRuntimeLibrary

    ''' <summary>
    ''' CreateObject("Scripting.FileSystemObject") finds this class by its ProgId.
    ''' </summary>
    <ProgId("Scripting.FileSystemObject")>
    Public Class FileSystemObject

        Public Function FolderExists(ByVal FolderSpec As String) As Boolean
            Return Directory.Exists(LocalPath(FolderSpec))
        End Function

        Public Sub CreateFolder(ByVal Path As String)
            Directory.CreateDirectory(LocalPath(Path))
        End Sub

        Public Function GetDrive(ByVal DriveSpec As String) As Drive
            Return New Drive(LocalPath(DriveSpec))
        End Function

        Private Shared Function LocalPath(ByVal p As String) As String
            Return p.Replace("\"c, System.IO.Path.DirectorySeparatorChar)
        End Function
    End Class

    Public Class Drive
        Private ReadOnly m_root As String

        Friend Sub New(ByVal root As String)
            m_root = root
        End Sub

        Public ReadOnly Property IsReady As Boolean
            Get
                Return New DriveInfo(m_root).IsReady
            End Get
        End Property
    End Class

End Namespace
