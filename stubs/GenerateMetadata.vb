' Stand-in for System.EnterpriseServices.Internal.GenerateMetadata.SearchPath, which throws
' NotImplementedException under Mono. The LCD test view program (005) compiles this class in place
' of System.EnterpriseServices. Written from its callers: it looks for a file as the Win32
' SearchPath call does and writes the full path, NUL-terminated, into the caller's buffer string.
Namespace Global.System.EnterpriseServices.Internal

    Public Class GenerateMetadata

        ''' <summary>
        ''' Looks for fileName (with extension added when it has none) in the folders of path, or,
        ''' when path is Nothing, in the program's folder, the current folder and PATH. Returns the
        ''' length of the full path written into buffer, the size needed when buffer is too small,
        ''' or 0 when the file is not found.
        ''' </summary>
        Public Shared Function SearchPath(ByVal path As String, ByVal fileName As String, ByVal extension As String, ByVal numBufferChars As Integer, ByVal buffer As String, ByVal filePart As Integer()) As Integer
            Dim folders As New Global.System.Collections.Generic.List(Of String)
            If path IsNot Nothing Then
                folders.AddRange(path.Split(";"c))
            Else
                folders.Add(Global.System.AppDomain.CurrentDomain.BaseDirectory)
                folders.Add(Global.System.Environment.CurrentDirectory)
                folders.AddRange(If(Global.System.Environment.GetEnvironmentVariable("PATH"), "").Split(Global.System.IO.Path.PathSeparator))
            End If
            If extension IsNot Nothing AndAlso Not Global.System.IO.Path.HasExtension(fileName) Then
                fileName &= extension
            End If

            For Each folder As String In folders
                If folder.Length = 0 Then Continue For
                Dim fullPath As String = Global.System.IO.Path.GetFullPath(Global.System.IO.Path.Combine(folder, fileName))
                If Not Global.System.IO.File.Exists(fullPath) Then Continue For
                If fullPath.Length + 1 > Global.System.Math.Min(numBufferChars, buffer.Length) Then Return fullPath.Length + 1
                ' The buffer string is filled in place, as the native call does with its buffer.
                Dim pin As Global.System.Runtime.InteropServices.GCHandle = Global.System.Runtime.InteropServices.GCHandle.Alloc(buffer, Global.System.Runtime.InteropServices.GCHandleType.Pinned)
                Try
                    Global.System.Runtime.InteropServices.Marshal.Copy((fullPath & ChrW(0)).ToCharArray(), 0, pin.AddrOfPinnedObject(), fullPath.Length + 1)
                Finally
                    pin.Free()
                End Try
                Return fullPath.Length
            Next
            Return 0
        End Function

    End Class

End Namespace
