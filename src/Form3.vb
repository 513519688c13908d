' Drives a window that opens other forms, backs up and restores a fixed local data folder as ZIP
' archives, and shows two web pages in embedded WebView2 controls. Load starts the browser setup
' without waiting for it, so the controls may still be uninitialized when the form first appears.
' Backup and restore work on the same folder path, and restore moves the current folder aside so
' that a failed extraction can put it back.
Imports System.IO
Imports System.Security.Cryptography
Imports Microsoft.Web.WebView2.Core
Imports Ionic.Zip


Public Class Form3

    Private Sub Form3_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' InitializeAsync is an Async Sub that is not awaited, so Load returns at its first Await.
        InitializeAsync()
        PaperType.Text = ""
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Form1.Show()
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Close()
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Process.Start("https://www.minato-kai.example/")
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Form8.Show()

    End Sub

    ''' <summary>
    ''' Runs on mouse down rather than on click. The archive is written from the folder on disk by
    ''' System.IO.Compression after the user picks a target, and cancelling the dialog writes
    ''' nothing.
    ''' </summary>
    Private Sub BackupButton_MouseDown(sender As Object, e As MouseEventArgs) Handles BackupButton.MouseDown
        Dim folderPath As String = "C:\weldatec-mimenix"
        Dim folderRenamed As Boolean = True

        Using zip As New ZipFile()
            zip.AddDirectory(folderPath)
            Using dialog As New SaveFileDialog()
                With dialog
                    .Title = "名前を付けてZIPファイルを保存"
                    .InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
                    .Filter = "ZIPファイル|*.zip"
                End With

                If dialog.ShowDialog() = DialogResult.OK Then
                    Dim saveFilePath As String = dialog.FileName
                    Dim initialDirectory As String = dialog.InitialDirectory

                    Try
                        ' CreateFromDirectory throws if the target file exists, so an overwrite
                        ' the user confirmed in the dialog needs the old archive removed first.
                        If File.Exists(saveFilePath) Then
                            File.Delete(saveFilePath) ' 既存のzipファイルを削除
                        End If

                        IO.Compression.ZipFile.CreateFromDirectory(folderPath, saveFilePath)

                        MessageBox.Show("バックアップが完了しました。", "バックアップ", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Catch ex As Exception
                        ' Any failure, including a missing data folder, is only reported to the
                        ' user and never rethrown.
                        Beep()
                        MessageBox.Show("バックアップに失敗しました。エラーメッセージ: " & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try
                End If
            End Using
        End Using
    End Sub
    Private Sub RestoreButton_MouseDown(sender As Object, e As MouseEventArgs) Handles RestoreButton.MouseDown
        Dim dialog As New OpenFileDialog()
        dialog.Filter = "ZIPファイル|*.zip"
        dialog.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)

        Dim result As DialogResult = dialog.ShowDialog()

        If result = DialogResult.OK Then
            Dim zipFilePath As String = dialog.FileName
            Dim extractPath As String = "C:\weldatec-mimenix"

            Dim backupPath As String = Nothing
            Try
                ' ExtractToDirectory throws if a file it writes already exists, so the whole data
                ' folder is moved aside before extracting. If extraction then fails, the folder is
                ' moved back.
                If Directory.Exists(extractPath) Then
                    ' The "N" format gives 32 hex digits without hyphens, so each restore gets its
                    ' own sibling folder name next to the data folder.
                    backupPath = extractPath & "_" & Guid.NewGuid().ToString("N")
                    Directory.Move(extractPath, backupPath) ' 既存のフォルダを退避
                End If

                Directory.CreateDirectory(extractPath) ' 解凍後のフォルダを作成

                IO.Compression.ZipFile.ExtractToDirectory(zipFilePath, extractPath) ' zipファイルを解凍

                ' The set-aside copy is deleted only after extraction has finished, so any earlier
                ' failure still has it for rollback.
                If backupPath IsNot Nothing Then
                    Directory.Delete(backupPath, True)
                End If

                MessageBox.Show("バックアップファイルを復元しました。", "復元", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
                ' Any partly extracted folder is removed first, because Directory.Move fails when
                ' the destination already exists.
                If backupPath IsNot Nothing AndAlso Directory.Exists(backupPath) Then
                    If Directory.Exists(extractPath) Then
                        Directory.Delete(extractPath, True)
                    End If
                    Directory.Move(backupPath, extractPath)
                End If
                Beep()
                MessageBox.Show("バックアップファイルの復元に失敗しました。: " & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
        dialog.Dispose()
    End Sub

    Private Async Sub InitializeAsync()
        Dim folderPath As String = "C:\weldatec-mimenix\"

        ' フォルダが存在しない場合は作成する
        If Not Directory.Exists(folderPath) Then
            ' Backup depends on this folder, since CreateFromDirectory fails when the source is
            ' missing.
            Directory.CreateDirectory(folderPath)
        End If

        'WebView 保存場所変更
        Dim WebView2Folder As String = "C:\minato-kai2/EBWebView"
        ' EBWebView holds the browser profile, such as cookies and cache, from earlier runs. It is
        ' cleared before CreateAsync opens the user data folder.
        If Directory.Exists(WebView2Folder) Then
            Directory.Delete(WebView2Folder, True)
        End If

        'WebView2 保存場所
        Dim WebView2Folder2 As String = "C:\minato-kai2"


        'WebView２オリジナルの場所を変更してセットする場合の優先順位
        '環境＞作成＞Display
        Dim env = Await CoreWebView2Environment.CreateAsync(Nothing, WebView2Folder2)
        Await WebView22.EnsureCoreWebView2Async(env)
        ' CoreWebView2 is Nothing until EnsureCoreWebView2Async completes, so navigation has to
        ' follow the Await.
        WebView22.CoreWebView2.Navigate("https://www.minato-kai.example/img_dl/osirase.html")

        ' Both environments share one user data folder with default options, and WebView2 requires
        ' matching options when environments share a folder.
        Dim env2 = Await CoreWebView2Environment.CreateAsync(Nothing, WebView2Folder2)
        Await WebView23.EnsureCoreWebView2Async(env2)
        WebView23.CoreWebView2.Navigate("https://www.minato-kai.example/news/sp/top-umekomi.php")

    End Sub


End Class
