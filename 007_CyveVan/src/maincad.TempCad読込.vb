' Restores an undo snapshot from binary files in TempPath into the form's shared arrays.
' WorkSentakuSyile, WorkStyle and HojoHensyu decide whether MensekiData is reloaded from a
' KMensekiDataUndo file or CadData from a KCadDataUndo file. KidoPCdaiTotalNo picks which numbered
' file, 1 to 10, is read. A missing file leaves the array as it was. Any runtime error jumps to a
' handler that closes the file number and then the form itself.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    'ID,起動状態

#Region "一時データ読込み"
    ''' <summary>
    ''' Only the combination 12, 110 and 0 takes the area-data path; any other combination,
    ''' including the same first two values with HojoHensyu nonzero, reloads CadData instead.
    ''' </summary>
    Private Sub TempCad読込()

        ' Any failure in Dir$, FileOpen or FileGet skips the rest of the load and ends at GamenEnd
        ' rather than raising an error to the caller.
        On Error GoTo GamenEnd
        ' A number is taken again before each open; this first one gives GamenEnd a value to close
        ' if the error comes before any open.
        fileNO = FreeFile()


        'ファイルオープン
        If WorkSentakuSyile = 12 And WorkStyle = 110 And HojoHensyu = 0 Then
            ' KidoPCdaiTotalNo is matched against 1 to 10 only. For example, 3 reads
            ' KMensekiDataUndo3.DAT, while 0 or 11 matches no branch, so nothing is read.
            If KidoPCdaiTotalNo = 1 Then
                ' Dir$ returns an empty string when the file is absent, so a missing snapshot is
                ' skipped silently and MensekiData keeps its current contents.
                If Dir$(TempPath & "KMensekiDataUndo1.DAT") <> "" Then
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "KMensekiDataUndo1.DAT", OpenMode.Binary, OpenAccess.Read)
                    ' FileGet fills the existing array in place, so the read follows the array's
                    ' present dimensions.
                    FileGet(fileNO, MensekiData)
                    FileClose(fileNO)
                End If

            ElseIf KidoPCdaiTotalNo = 2 Then
                If Dir$(TempPath & "KMensekiDataUndo2.DAT") <> "" Then
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "KMensekiDataUndo2.DAT", OpenMode.Binary, OpenAccess.Read)
                    FileGet(fileNO, MensekiData)
                    FileClose(fileNO)
                End If

            ElseIf KidoPCdaiTotalNo = 3 Then
                If Dir$(TempPath & "KMensekiDataUndo3.DAT") <> "" Then
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "KMensekiDataUndo3.DAT", OpenMode.Binary, OpenAccess.Read)
                    FileGet(fileNO, MensekiData)
                    FileClose(fileNO)
                End If

            ElseIf KidoPCdaiTotalNo = 4 Then
                If Dir$(TempPath & "KMensekiDataUndo4.DAT") <> "" Then
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "KMensekiDataUndo4.DAT", OpenMode.Binary, OpenAccess.Read)
                    FileGet(fileNO, MensekiData)
                    FileClose(fileNO)
                End If

            ElseIf KidoPCdaiTotalNo = 5 Then
                If Dir$(TempPath & "KMensekiDataUndo5.DAT") <> "" Then
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "KMensekiDataUndo5.DAT", OpenMode.Binary, OpenAccess.Read)
                    FileGet(fileNO, MensekiData)
                    FileClose(fileNO)
                End If

            ElseIf KidoPCdaiTotalNo = 6 Then
                If Dir$(TempPath & "KMensekiDataUndo6.DAT") <> "" Then
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "KMensekiDataUndo6.DAT", OpenMode.Binary, OpenAccess.Read)
                    FileGet(fileNO, MensekiData)
                    FileClose(fileNO)
                End If

            ElseIf KidoPCdaiTotalNo = 7 Then
                If Dir$(TempPath & "KMensekiDataUndo7.DAT") <> "" Then
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "KMensekiDataUndo7.DAT", OpenMode.Binary, OpenAccess.Read)
                    FileGet(fileNO, MensekiData)
                    FileClose(fileNO)
                End If

            ElseIf KidoPCdaiTotalNo = 8 Then
                If Dir$(TempPath & "KMensekiDataUndo8.DAT") <> "" Then
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "KMensekiDataUndo8.DAT", OpenMode.Binary, OpenAccess.Read)
                    FileGet(fileNO, MensekiData)
                    FileClose(fileNO)
                End If

            ElseIf KidoPCdaiTotalNo = 9 Then
                If Dir$(TempPath & "KMensekiDataUndo9.DAT") <> "" Then
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "KMensekiDataUndo9.DAT", OpenMode.Binary, OpenAccess.Read)
                    FileGet(fileNO, MensekiData)
                    FileClose(fileNO)
                End If

            ElseIf KidoPCdaiTotalNo = 10 Then
                If Dir$(TempPath & "KMensekiDataUndo10.DAT") <> "" Then
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "KMensekiDataUndo10.DAT", OpenMode.Binary, OpenAccess.Read)
                    FileGet(fileNO, MensekiData)
                    FileClose(fileNO)
                End If
            End If

            ' This runs whenever the area branch is taken, even if no file was found or the number
            ' was out of range, so the flag is set on whatever data is in memory. With
            ' MensekiCount 3, rows 0, 1 and 2 are set; with zero, the loop is skipped.
            For sv As Integer = 0 To MensekiCount - 1
                ' Column 9 of each counted row is forced to 1 after the reload, overriding the
                ' value the snapshot held there. MensekiCount must not exceed the array's first
                ' dimension, or the loop errors and the form closes.
                MensekiData(sv, 9) = 1
            Next
        Else

            ' This uses the same selection by file number as above, but reads KCadDataUndo files
            ' into CadData. The same 1 to 10 range applies, and no column is reset afterwards.
            If KidoPCdaiTotalNo = 1 Then
                If Dir$(TempPath & "KCadDataUndo1.DAT") <> "" Then
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "KCadDataUndo1.DAT", OpenMode.Binary, OpenAccess.Read)
                    FileGet(fileNO, CadData)
                    FileClose(fileNO)
                End If

            ElseIf KidoPCdaiTotalNo = 2 Then
                If Dir$(TempPath & "KCadDataUndo2.DAT") <> "" Then
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "KCadDataUndo2.DAT", OpenMode.Binary, OpenAccess.Read)
                    FileGet(fileNO, CadData)
                    FileClose(fileNO)
                End If

            ElseIf KidoPCdaiTotalNo = 3 Then
                If Dir$(TempPath & "KCadDataUndo3.DAT") <> "" Then
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "KCadDataUndo3.DAT", OpenMode.Binary, OpenAccess.Read)
                    FileGet(fileNO, CadData)
                    FileClose(fileNO)
                End If

            ElseIf KidoPCdaiTotalNo = 4 Then
                If Dir$(TempPath & "KCadDataUndo4.DAT") <> "" Then
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "KCadDataUndo4.DAT", OpenMode.Binary, OpenAccess.Read)
                    FileGet(fileNO, CadData)
                    FileClose(fileNO)
                End If

            ElseIf KidoPCdaiTotalNo = 5 Then
                If Dir$(TempPath & "KCadDataUndo5.DAT") <> "" Then
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "KCadDataUndo5.DAT", OpenMode.Binary, OpenAccess.Read)
                    FileGet(fileNO, CadData)
                    FileClose(fileNO)
                End If

            ElseIf KidoPCdaiTotalNo = 6 Then
                If Dir$(TempPath & "KCadDataUndo6.DAT") <> "" Then
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "KCadDataUndo6.DAT", OpenMode.Binary, OpenAccess.Read)
                    FileGet(fileNO, CadData)
                    FileClose(fileNO)
                End If

            ElseIf KidoPCdaiTotalNo = 7 Then
                If Dir$(TempPath & "KCadDataUndo7.DAT") <> "" Then
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "KCadDataUndo7.DAT", OpenMode.Binary, OpenAccess.Read)
                    FileGet(fileNO, CadData)
                    FileClose(fileNO)
                End If

            ElseIf KidoPCdaiTotalNo = 8 Then
                If Dir$(TempPath & "KCadDataUndo8.DAT") <> "" Then
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "KCadDataUndo8.DAT", OpenMode.Binary, OpenAccess.Read)
                    FileGet(fileNO, CadData)
                    FileClose(fileNO)
                End If

            ElseIf KidoPCdaiTotalNo = 9 Then
                If Dir$(TempPath & "KCadDataUndo9.DAT") <> "" Then
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "KCadDataUndo9.DAT", OpenMode.Binary, OpenAccess.Read)
                    FileGet(fileNO, CadData)
                    FileClose(fileNO)
                End If

            ElseIf KidoPCdaiTotalNo = 10 Then
                If Dir$(TempPath & "KCadDataUndo10.DAT") <> "" Then
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "KCadDataUndo10.DAT", OpenMode.Binary, OpenAccess.Read)
                    FileGet(fileNO, CadData)
                    FileClose(fileNO)
                End If
            End If
        End If

        ' This keeps a successful load from falling through into GamenEnd, which would otherwise
        ' close the form every time.
        Exit Sub

GamenEnd:
        ' Closes the file whose number was taken last, so a handle left open by a failed FileGet
        ' is released.
        FileClose(fileNO)
        ' Any load failure closes the whole form instead of returning to the caller.
        Me.Close()

    End Sub
#End Region


End Class
