' Stand-in for the Windows Scripting.FileSystemObject (COM), compiled into the program so that
' CreateObject("Scripting.FileSystemObject") finds it: the drive list from IO.DriveInfo.GetDrives().
<Runtime.InteropServices.ProgId("Scripting.FileSystemObject")>
Public Class FileSystemObject
    ''' <summary>
    ''' Unlike the COM Drives collection, which is keyed by drive letter, this list takes integer
    ''' indexes.
    ''' </summary>
    Public ReadOnly Property Drives As List(Of Drive)
        Get
            Return IO.DriveInfo.GetDrives().Select(Function(d) New Drive(d)).ToList()
        End Get
    End Property

    Public Class Drive
        Private ReadOnly Info As IO.DriveInfo

        Public Sub New(info As IO.DriveInfo)
            Me.Info = info
        End Sub

        Public ReadOnly Property IsReady As Boolean
            Get
                Return Info.IsReady
            End Get
        End Property

        Public ReadOnly Property VolumeName As String
            Get
                Return Info.VolumeLabel
            End Get
        End Property

        Public ReadOnly Property DriveLetter As String
            Get
                Return Info.Name.TrimEnd(":"c, "\"c)
            End Get
        End Property
    End Class
End Class
