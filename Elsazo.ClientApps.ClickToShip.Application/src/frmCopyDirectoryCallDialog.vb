Imports System.IO

''' <summary>
''' Copies a folder tree on the background worker, optionally overwriting existing files.
''' </summary>
Public Class frmCopyDirectoryCallDialog
    Inherits Elsazo.ClientApps.ClickToShip.Application.frmBaseCallDialog

    Private _SourcePath As String = String.Empty
    Private _DestPath As String = String.Empty
    Private _OverWrite As Boolean = False

    Public Sub New(ByVal ParentForm As Form, ByVal SourcePath As String, ByVal DestPath As String, ByVal OverWrite As Boolean)
        MyBase.New(ParentForm)

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        _SourcePath = SourcePath
        _DestPath = DestPath
        _OverWrite = OverWrite
    End Sub

    Protected Overrides Sub backgroundWorker_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs)
        Try
            MyBase.backgroundWorker_DoWork(sender, e)
            CopyDirectory(_SourcePath, _DestPath, _OverWrite)
            e.Result = Nothing
        Catch ex As Exception
            e.Result = ex
        End Try
    End Sub

    Protected Overrides Sub backgroundWorker_ProgressChanged(sender As Object, e As System.ComponentModel.ProgressChangedEventArgs)
        MyBase.backgroundWorker_ProgressChanged(sender, e)
    End Sub

    Protected Overrides Sub backgroundWorker_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs)
        MyBase.backgroundWorker_RunWorkerCompleted(sender, e)
    End Sub

    ''' <summary>
    ''' Recursive: each folder's files are copied before its subfolders. Only the destination's
    ''' parent must exist. For example, copying to Dst\Out needs Dst, and then Out and each Out\Sub
    ''' are created. A failure midway leaves what was already copied.
    ''' </summary>
    Private Sub CopyDirectory(SourcePath As String, DestPath As String, Overwrite As Boolean)
        Dim SourceDir As New DirectoryInfo(SourcePath)
        Dim DestDir As New DirectoryInfo(DestPath)

        ' Check if the source directory exists
        If Not SourceDir.Exists Then
            Throw New DirectoryNotFoundException("Source directory does not exist: " & SourceDir.FullName)
        Else

            ' Check if the destination's parent directory exists
            If Not DestDir.Parent.Exists Then
                ' Below the top level this parent is the folder created one call up, so in
                ' practice only the first call can stop here.
                Throw New DirectoryNotFoundException("Destination directory does not exist: " & DestDir.Parent.FullName)
            End If

            ' Create the destination directory
            If Not DestDir.Exists Then
                DestDir.Create()
            End If

            ' Get all the files in the source directory
            Dim files As FileInfo() = SourceDir.GetFiles()

            ' Loop through the files in the directory
            For Each file As FileInfo In files
                ' With Overwrite False, existing files are skipped and not reported as errors.
                If Overwrite Then
                    file.CopyTo(System.IO.Path.Combine(DestDir.FullName, file.Name), True)
                Else
                    If Not System.IO.File.Exists(System.IO.Path.Combine(DestDir.FullName, file.Name)) Then
                        file.CopyTo(System.IO.Path.Combine(DestDir.FullName, file.Name), False)
                    End If
                End If
            Next

            ' Get all the directories in the source directory
            Dim directories As DirectoryInfo() = SourceDir.GetDirectories()

            ' Loop through the directories
            For Each directory As DirectoryInfo In directories
                ' Recursively copy the directory
                CopyDirectory(directory.FullName, System.IO.Path.Combine(DestDir.FullName, directory.Name), Overwrite)
            Next

        End If
    End Sub


End Class
