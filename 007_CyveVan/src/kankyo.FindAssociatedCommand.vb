' Looks up the command line registered under HKEY_CLASSES_ROOT for a file's extension and verb.
' When the extension key has its own shell subkey it is used directly; otherwise its default value
' names a ProgID whose shell key is read. Every lookup that finds nothing yields an empty string.
Imports Microsoft.Win32
Imports System.IO

Partial Public Class kankyo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' For "a.xyz" with verb "open", this reads ".xyz\shell\open\command" when ".xyz\shell" exists,
    ''' else "&lt;progId&gt;\shell\open\command".
    ''' </summary>
    Public Shared Function FindAssociatedCommand(ByVal fileNameTyosa As String, ByVal extra As String) As String
        'fileNameTyosaから拡張子のみ取得 (.拡張子)
        Dim ext As String = Path.GetExtension(fileNameTyosa)
        '拡張子が取得できない場合は、""を返す
        If ext.Length = 0 OrElse ext.Chars(0) <> "."c Then
            Return String.Empty
        End If

        ' A shell subkey on the extension itself takes priority over the ProgID it points to.
        If ExistClassesRootKey(ext + "\shell") Then
            Return GetShellCommandFromClassesRoot(ext, extra)
        End If

        'HKEY_CLASSES_ROOTから既定値を読み込む
        Dim progId As String = GetDefaultValueFromClassesRoot(ext)
        If progId.Length = 0 Then
            Return String.Empty
        End If
        '結果を返す
        Return GetShellCommandFromClassesRoot(progId, extra)

    End Function

    '関連付けられたアプリケーションを開くコマンドラインを返す
    '見つからなかった時は空の文字列を返す
    Public Shared Function FindAssociatedCommand(ByVal fileNameTyosa As String) As String
        Return FindAssociatedCommand(fileNameTyosa, "open")
    End Function

    ''' <summary>
    ''' Only existence is tested, so the key is closed at once.
    ''' </summary>
    Private Shared Function ExistClassesRootKey(ByVal keyName As String) As Boolean
        'キーを開く
        Dim regkey As RegistryKey = Registry.ClassesRoot.OpenSubKey(keyName)
        If regkey Is Nothing Then
            Return False
        End If
        regkey.Close()
        Return True
    End Function

    'HKEY_CLASSES_ROOTから、keyNameの既定値を読み込む
    '失敗した時は空の文字列が返される
    Private Shared Function GetDefaultValueFromClassesRoot(ByVal keyName As String) As String
        'キーを開く
        Dim regkey As RegistryKey = Registry.ClassesRoot.OpenSubKey(keyName)
        If regkey Is Nothing Then
            Return String.Empty
        End If

        '既定値を読み込む
        Dim value As String = DirectCast(regkey.GetValue(String.Empty, String.Empty), String)
        '閉じる
        regkey.Close()

        '結果を返す
        Return value
    End Function

    'ファイルタイプを指定するとコマンドラインが返されます。
    '失敗した時は空の文字列が返される
    Private Shared Function GetShellCommandFromClassesRoot(ByVal fileType As String, ByVal extra As String) As String
        ' An empty verb means the key's own default verb is used.
        If extra.Length = 0 Then
            ' The shell key's default value may list verbs separated by commas; only the first is
            ' taken, so "edit,open" gives "edit".
            extra = GetDefaultValueFromClassesRoot(fileType + "\shell").Split(","c)(0)
            If extra.Length = 0 Then
                ' No default verb is registered, so "open" is assumed.
                extra = "open"
            End If
        End If

        'コマンドラインを返す
        Return GetDefaultValueFromClassesRoot(String.Format("{0}\shell\{1}\command", fileType, extra))
    End Function

End Class
