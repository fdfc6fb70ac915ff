' Static helpers that copy, move, create, find and delete files and folders, clear read-only flags
' across a folder tree, and make two folders hold the same file names. Copy, move and sync build
' each target path by joining the folder and the source file name. The force flags decide whether
' an existing target is replaced or left alone. Text is written in Shift_JIS. The methods share no
' state.
Imports System.IO

Public Class FileManipulator

    Public Shared Sub CopyFiles(ByVal filePaths As String(), ByVal folderPath As String, ByVal force As Boolean)

        Dim dstpath As String = Nothing
        Dim cfi As System.IO.FileInfo
        For Each srcfile As String In filePaths
            cfi = New System.IO.FileInfo(srcfile)
            dstpath = Nothing
            ' A backslash is added only when missing, so "C:\out" and "C:\out\" both give
            ' "C:\out\a.txt" for "a.txt".
            If folderPath.EndsWith("\") Then
                dstpath = folderPath & cfi.Name
            Else
                dstpath = folderPath & "\" & cfi.Name
            End If

            ' With force False, File.Copy throws on the first existing target, so files earlier in
            ' the array stay copied and later ones are not tried.
            File.Copy(srcfile, dstpath, force)
        Next srcfile

    End Sub

    Public Shared Sub MoveFiles(ByVal filePaths As String(), ByVal folderPath As String, ByVal force As Boolean)

        Dim dstpath As String = Nothing
        Dim cfi As System.IO.FileInfo
        For Each srcfile As String In filePaths
            cfi = New System.IO.FileInfo(srcfile)
            dstpath = Nothing
            If folderPath.EndsWith("\") Then
                dstpath = folderPath & cfi.Name
            Else
                dstpath = folderPath & "\" & cfi.Name
            End If

            ' File.Move will not replace an existing file, so force deletes the target first.
            ' Without force, a source whose target exists is skipped silently and stays in place.
            If force Then
                If File.Exists(dstpath) Then
                    File.Delete(dstpath)
                End If
                File.Move(srcfile, dstpath)
            Else
                If Not File.Exists(dstpath) Then
                    File.Move(srcfile, dstpath)
                End If
            End If
        Next srcfile

    End Sub

    Public Shared Sub CreateFolder(ByVal folderPath As String)

        If Not Directory.Exists(folderPath) Then
            Directory.CreateDirectory(folderPath)
        End If

    End Sub

    ''' <summary>
    ''' An existing file is rewritten only when force is True; otherwise nothing is written and no
    ''' error is raised.
    ''' </summary>
    Public Shared Sub CreateFile(ByVal filePath As String, ByVal data As String, ByVal force As Boolean)

        If File.Exists(filePath) Then
            If force Then
                CreateFile(filePath, data)
            End If
        Else
            CreateFile(filePath, data)
        End If

    End Sub

    Private Shared Sub CreateFile(ByVal filePath As String, ByVal data As String)

        Dim sw As StreamWriter = Nothing

        Try
            ' File.Create truncates an existing file, so the new text fully replaces the old
            ' content. Close in Finally flushes the writer even if Write throws.
            sw = New StreamWriter(File.Create(filePath), Text.Encoding.GetEncoding("Shift_JIS"))
            sw.Write(data)
        Finally
            If sw IsNot Nothing Then
                sw.Close()
            End If
        End Try

    End Sub

    Public Shared Function FindFiles(ByVal folderPath As String, _
                                     ByVal findPattern As String) As String()

        Dim files As String() = Directory.GetFiles(folderPath, findPattern)
        ' Under Mono a folder that already ends with a separator gets one more; give the paths
        ' back as folder & name, as Windows does.
        If folderPath.EndsWith("\") OrElse folderPath.EndsWith("/") Then
            files = Array.ConvertAll(files, Function(f) folderPath & Path.GetFileName(f))
        End If
        ' Windows finds the files in name order; Mono in the order the folder holds them.
        Array.Sort(files, StringComparer.OrdinalIgnoreCase)
        Return files

    End Function

    Public Shared Sub DeleteFolder(ByVal folderPath As String, _
                                   ByVal recursive As Boolean)

        If Directory.Exists(folderPath) Then
            ' With recursive False, Directory.Delete throws if the folder still holds files or
            ' subfolders.
            Directory.Delete(folderPath, recursive)
        End If

    End Sub

    Public Shared Sub DeleteFile(ByVal filePath As String)

        If File.Exists(filePath) Then
            File.Delete(filePath)
        End If

    End Sub

    Public Shared Sub UncheckReadOnly(ByVal folderPath As String)

        Dim filePaths As String() = Directory.GetFiles(folderPath)
        For Each filePath As String In filePaths
            Dim attr As FileAttributes
            attr = File.GetAttributes(filePath)
            ' The mask test is nonzero only when the ReadOnly bit is set. Xor then clears just
            ' that bit and keeps Hidden, Archive and the rest.
            If (attr And FileAttributes.ReadOnly) > 0 Then
                File.SetAttributes(filePath, attr Xor FileAttributes.ReadOnly)
            End If
        Next filePath

        ' Files are handled before subfolders, and the recursion reaches every level. The folders'
        ' own attributes are never changed.
        Dim folderPaths As String() = Directory.GetDirectories(folderPath)
        For Each subfolderPath As String In folderPaths
            UncheckReadOnly(subfolderPath)
        Next subfolderPath

    End Sub

    ''' <summary>
    ''' Both listings are taken before any copy, so files copied into the second folder are not sent
    ''' back in the second pass. Only top-level files are synced, and a name present in both folders
    ''' is never overwritten, even if the contents differ.
    ''' </summary>
    Public Shared Sub SyncronizeFolder(ByVal backupDir As String, ByVal backupDir2 As String)

        'ブランチ間の同期
        Dim ext As String() = Directory.GetFiles(backupDir)
        Dim ext2 As String() = Directory.GetFiles(backupDir2)

        Dim dstpath As String = Nothing
        Dim cfi As System.IO.FileInfo
        For Each srcfile As String In ext
            cfi = New System.IO.FileInfo(srcfile)
            dstpath = Nothing
            If backupDir2.EndsWith("\") Then
                dstpath = backupDir2 & cfi.Name
            Else
                dstpath = backupDir2 & "\" & cfi.Name
            End If
            ' The source is checked again because it may have been removed since the listing was
            ' taken.
            If Not File.Exists(dstpath) AndAlso File.Exists(srcfile) Then
                File.Copy(srcfile, dstpath, False)
            End If
        Next srcfile

        Dim dstpath2 As String = Nothing
        Dim cfi2 As System.IO.FileInfo
        For Each srcfile2 As String In ext2
            cfi2 = New System.IO.FileInfo(srcfile2)
            dstpath2 = Nothing
            If backupDir.EndsWith("\") Then
                dstpath2 = backupDir & cfi2.Name
            Else
                dstpath2 = backupDir & "\" & cfi2.Name
            End If
            If Not File.Exists(dstpath2) AndAlso File.Exists(srcfile2) Then
                File.Copy(srcfile2, dstpath2, False)
            End If
        Next srcfile2

    End Sub

End Class
