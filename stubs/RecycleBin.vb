' Stand-in for the Windows recycle bin: My.Computer.FileSystem.DeleteFile and DeleteDirectory with
' RecycleOption.SendToRecycleBin throw under Mono, so this FileSystem moves the entry into the
' freedesktop trash ($XDG_DATA_HOME/Trash, by default ~/.local/share/Trash) instead. The other
' members that the program calls are handed on to the real My.Computer.FileSystem.
Imports System.IO
Imports Microsoft.VisualBasic.FileIO

Namespace My

    Partial Friend Class MyComputer

        Public Shadows ReadOnly Property FileSystem As TrashFileSystem
            Get
                Return New TrashFileSystem(MyBase.FileSystem)
            End Get
        End Property

    End Class

    Friend Class TrashFileSystem

        Private ReadOnly Real As MyServices.FileSystemProxy

        Public Sub New(Real As MyServices.FileSystemProxy)
            Me.Real = Real
        End Sub

        ''' <summary>
        ''' Unlike My.Computer.FileSystem, which can show progress and confirmation dialogs and
        ''' throw on cancel, this stub ignores showUI and onUserCancel, so no dialog ever appears
        ''' and nothing is cancelled.
        ''' </summary>
        Public Sub DeleteFile(file As String, showUI As UIOption, recycle As RecycleOption, onUserCancel As UICancelOption)
            If recycle = RecycleOption.DeletePermanently Then
                IO.File.Delete(file)
            Else
                IO.File.Move(file, TrashPath(file))
            End If
        End Sub

        ''' <summary>
        ''' As in DeleteFile, showUI and onUserCancel are ignored here, so no dialog or cancel path
        ''' exists.
        ''' </summary>
        Public Sub DeleteDirectory(directory As String, showUI As UIOption, recycle As RecycleOption, onUserCancel As UICancelOption)
            If recycle = RecycleOption.DeletePermanently Then
                IO.Directory.Delete(directory, True)
            Else
                IO.Directory.Move(directory, TrashPath(directory))
            End If
        End Sub

        ''' <summary>
        ''' Writes the trash's info entry for Entry and returns a free name in the trash's files folder.
        ''' </summary>
        Private Function TrashPath(Entry As String) As String
            Dim DataHome As String = Environment.GetEnvironmentVariable("XDG_DATA_HOME")
            If String.IsNullOrEmpty(DataHome) Then DataHome = Path.Combine(Environment.GetEnvironmentVariable("HOME"), ".local", "share")
            Dim Files As String = IO.Directory.CreateDirectory(Path.Combine(DataHome, "Trash", "files")).FullName
            Dim Info As String = IO.Directory.CreateDirectory(Path.Combine(DataHome, "Trash", "info")).FullName
            Dim Name As String = Path.GetFileName(Entry)
            Dim Count As Integer = 1
            While IO.File.Exists(Path.Combine(Files, Name)) OrElse IO.Directory.Exists(Path.Combine(Files, Name))
                Count += 1
                Name = Path.GetFileNameWithoutExtension(Entry) & "." & Count & Path.GetExtension(Entry)
            End While
            IO.File.WriteAllText(Path.Combine(Info, Name & ".trashinfo"),
                                 "[Trash Info]" & vbLf & "Path=" & Uri.EscapeUriString(Path.GetFullPath(Entry)) & vbLf &
                                 "DeletionDate=" & Date.Now.ToString("yyyy-MM-ddTHH:mm:ss") & vbLf)
            Return Path.Combine(Files, Name)
        End Function

        Public Function FileExists(file As String) As Boolean
            Return Real.FileExists(file)
        End Function

        Public Function DirectoryExists(directory As String) As Boolean
            Return Real.DirectoryExists(directory)
        End Function

        Public Sub WriteAllText(file As String, text As String, append As Boolean)
            Real.WriteAllText(file, text, append)
        End Sub

        Public Function GetFiles(directory As String, searchType As FileIO.SearchOption, ParamArray wildcards() As String) As ObjectModel.ReadOnlyCollection(Of String)
            Return Real.GetFiles(directory, searchType, wildcards)
        End Function

        Public Function GetFileInfo(file As String) As FileInfo
            Return Real.GetFileInfo(file)
        End Function

    End Class

End Namespace
