' Decides whether the data file at CommonDataFile can be kept by comparing its creation time with
' that of the installation program folder. The constructor stores both paths through the
' properties, and fcCompare reads them. A missing file, or one created no later than the folder,
' gives False and leaves the file's folder in place as a target. Otherwise fcCompare returns True
' and changes nothing on disk.
Imports System
Imports System.IO
Imports System.IO.Path
''' <summary>
''' Webで更新のあるファイルは、Webからダウンロードしてもらいインストールしてもらう必要がある。
''' </summary>
Public Class VerifyUserData

    Private _strInstallationProgramFolder As String
    Private _strCommonDataFile As String

    Public Sub New(ByVal i_strInstallationProgramFolder As String, ByVal i_strCommonDataFile As String)
        InstallationProgramFolder = i_strInstallationProgramFolder
        CommonDataFile = i_strCommonDataFile
    End Sub
    ''' <summary>
    ''' Set the program folder
    ''' </summary>
    Public Property InstallationProgramFolder() As String
        Get
            Return Me._strInstallationProgramFolder
        End Get
        Set(ByVal value As String)
            Me._strInstallationProgramFolder = value
        End Set
    End Property

    Public Property CommonDataFile() As String
        Get
            Return Me._strCommonDataFile
        End Get
        Set(ByVal value As String)
            Me._strCommonDataFile = value
        End Set
    End Property

    ''' <summary>
    ''' Determine the program update is necessary or not.
    ''' </summary>
    ''' <returns>True-No update necessary
    ''' False-Update necessary</returns>
    Public Function fcCompare() As Boolean
        Dim tempDirectoryInfo As System.IO.DirectoryInfo = Nothing
        Dim tempDirectoryStrDateTime As DateTime = Now
        Dim tempUSDAFileInfo As System.IO.FileInfo = Nothing
        Dim tempUSDAFileNewDateTime As DateTime = Now
        fcCompare = False
        Try
            If System.IO.File.Exists(Me.CommonDataFile) = False Then
                ' Only the folder is made here, not the file, so the caller still gets False.
                If System.IO.Directory.Exists(System.IO.Path.GetDirectoryName(Me.CommonDataFile)) = False Then
                    System.IO.Directory.CreateDirectory(System.IO.Path.GetDirectoryName(Me.CommonDataFile))
                End If
                Return False
            End If
            tempDirectoryInfo = New System.IO.DirectoryInfo(Me.InstallationProgramFolder)
            tempUSDAFileInfo = New System.IO.FileInfo(Me.CommonDataFile)
            tempDirectoryStrDateTime = tempDirectoryInfo.CreationTime
            tempUSDAFileNewDateTime = tempUSDAFileInfo.CreationTime
            ' Equal times count as outdated. Example: folder created at 10:00 and file at 09:00
            ' gives the delete branch and False; a file created at 11:00 gives True.
            If tempDirectoryStrDateTime >= tempUSDAFileNewDateTime Then
                ' The recursive delete removes the whole folder that holds the file, with any
                ' other files and subfolders in it. The next line then recreates that folder
                ' empty.
                System.IO.Directory.Delete(System.IO.Path.GetDirectoryName(Me.CommonDataFile), True)
                System.IO.Directory.CreateDirectory(System.IO.Path.GetDirectoryName(Me.CommonDataFile))
                Return False
            Else
                Return True
            End If

        Catch ex As Exception
            Throw ex
        End Try
    End Function

End Class
