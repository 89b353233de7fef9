' Removes the temporary undo files belonging to one slot, chosen by KidoPCdaiTotalNo, from the
' TempPath folder. The single routine runs two independent if-chains over the same slot number:
' the first for the KMensekiDataUndo file and the second for the KCadDataUndo file. Both files for
' a slot are therefore cleared in one call, and HozonHenkoChk2 decides which delete call is used.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each path is built as TempPath followed directly by the file name, so TempPath must already
    ''' end with a directory separator. Without one, the name is glued onto the last folder name and
    ''' the existence check finds nothing. For example, slot 3 removes TempPath &amp;
    ''' "KMensekiDataUndo3.DAT" and then TempPath &amp; "KCadDataUndo3.DAT".
    ''' </summary>
    Private Sub TempCad削除()
        ' Only slot numbers 1 through 10 are handled. Zero, negative or larger values fall through
        ' every branch of both chains, and the routine returns without touching any file.
        If KidoPCdaiTotalNo = 1 Then
            ' Dir returns the empty string when nothing matches, so a missing undo file is
            ' skipped. This guard matters for the Kill branch, because Kill raises an error on a
            ' missing file while File.Delete does not. Dir called without an attribute argument
            ' only reports normal files, so a hidden undo file is treated as absent. Calling Dir
            ' with a path also resets its shared search state, which would disturb any caller that
            ' is looping on argumentless Dir calls.
            If Dir(TempPath & "KMensekiDataUndo1.DAT") <> "" Then
                ' HozonHenkoChk2 picks the delete method: File.Delete when True, Kill when False.
                ' Both branches must name the same file.
                If HozonHenkoChk2 Then
                    ' There is no error handling here, so if the file is held open elsewhere the
                    ' exception propagates to the caller and the second chain never runs.
                    System.IO.File.Delete(TempPath & "KMensekiDataUndo1.DAT")
                Else
                    ' Kill treats its argument as a pattern, but these names contain no wildcard
                    ' characters, so exactly one file is matched.
                    Kill(TempPath & "KMensekiDataUndo1.DAT")
                End If
            End If
        ElseIf KidoPCdaiTotalNo = 2 Then
            If Dir(TempPath & "KMensekiDataUndo2.DAT") <> "" Then
                If HozonHenkoChk2 Then
                    System.IO.File.Delete(TempPath & "KMensekiDataUndo2.DAT")
                Else
                    Kill(TempPath & "KMensekiDataUndo2.DAT")
                End If
            End If
        ElseIf KidoPCdaiTotalNo = 3 Then
            If Dir(TempPath & "KMensekiDataUndo3.DAT") <> "" Then
                If HozonHenkoChk2 Then
                    System.IO.File.Delete(TempPath & "KMensekiDataUndo3.DAT")
                Else
                    Kill(TempPath & "KMensekiDataUndo3.DAT")
                End If
            End If
        ElseIf KidoPCdaiTotalNo = 4 Then
            If Dir(TempPath & "KMensekiDataUndo4.DAT") <> "" Then
                If HozonHenkoChk2 Then
                    System.IO.File.Delete(TempPath & "KMensekiDataUndo4.DAT")
                Else
                    Kill(TempPath & "KMensekiDataUndo4.DAT")
                End If
            End If
        ElseIf KidoPCdaiTotalNo = 5 Then
            If Dir(TempPath & "KMensekiDataUndo5.DAT") <> "" Then
                If HozonHenkoChk2 Then
                    System.IO.File.Delete(TempPath & "KMensekiDataUndo5.DAT")
                Else
                    Kill(TempPath & "KMensekiDataUndo5.DAT")
                End If
            End If
        ElseIf KidoPCdaiTotalNo = 6 Then
            If Dir(TempPath & "KMensekiDataUndo6.DAT") <> "" Then
                If HozonHenkoChk2 Then
                    System.IO.File.Delete(TempPath & "KMensekiDataUndo6.DAT")
                Else
                    Kill(TempPath & "KMensekiDataUndo6.DAT")
                End If
            End If
        ElseIf KidoPCdaiTotalNo = 7 Then
            If Dir(TempPath & "KMensekiDataUndo7.DAT") <> "" Then
                If HozonHenkoChk2 Then
                    System.IO.File.Delete(TempPath & "KMensekiDataUndo7.DAT")
                Else
                    Kill(TempPath & "KMensekiDataUndo7.DAT")
                End If
            End If
        ElseIf KidoPCdaiTotalNo = 8 Then
            If Dir(TempPath & "KMensekiDataUndo8.DAT") <> "" Then
                If HozonHenkoChk2 Then
                    System.IO.File.Delete(TempPath & "KMensekiDataUndo8.DAT")
                Else
                    Kill(TempPath & "KMensekiDataUndo8.DAT")
                End If
            End If
        ElseIf KidoPCdaiTotalNo = 9 Then
            If Dir(TempPath & "KMensekiDataUndo9.DAT") <> "" Then
                If HozonHenkoChk2 Then
                    System.IO.File.Delete(TempPath & "KMensekiDataUndo9.DAT")
                Else
                    Kill(TempPath & "KMensekiDataUndo9.DAT")
                End If
            End If
        ElseIf KidoPCdaiTotalNo = 10 Then
            ' The slot number is appended unpadded, giving KMensekiDataUndo10.DAT, so whatever
            ' code writes these files must use the same unpadded form or this check will miss
            ' them.
            If Dir(TempPath & "KMensekiDataUndo10.DAT") <> "" Then
                If HozonHenkoChk2 Then
                    System.IO.File.Delete(TempPath & "KMensekiDataUndo10.DAT")
                Else
                    Kill(TempPath & "KMensekiDataUndo10.DAT")
                End If
            End If
        End If

        ' The slot test is repeated rather than shared with the first chain, so this chain runs
        ' whether or not a KMensekiDataUndo file was found or deleted.
        If KidoPCdaiTotalNo = 1 Then
            If Dir(TempPath & "KCadDataUndo1.DAT") <> "" Then
                If HozonHenkoChk2 Then
                    System.IO.File.Delete(TempPath & "KCadDataUndo1.DAT")
                Else
                    Kill(TempPath & "KCadDataUndo1.DAT")
                End If
            End If
        ElseIf KidoPCdaiTotalNo = 2 Then
            If Dir(TempPath & "KCadDataUndo2.DAT") <> "" Then
                If HozonHenkoChk2 Then
                    System.IO.File.Delete(TempPath & "KCadDataUndo2.DAT")
                Else
                    Kill(TempPath & "KCadDataUndo2.DAT")
                End If
            End If
        ElseIf KidoPCdaiTotalNo = 3 Then
            If Dir(TempPath & "KCadDataUndo3.DAT") <> "" Then
                If HozonHenkoChk2 Then
                    System.IO.File.Delete(TempPath & "KCadDataUndo3.DAT")
                Else
                    Kill(TempPath & "KCadDataUndo3.DAT")
                End If
            End If
        ElseIf KidoPCdaiTotalNo = 4 Then
            If Dir(TempPath & "KCadDataUndo4.DAT") <> "" Then
                If HozonHenkoChk2 Then
                    System.IO.File.Delete(TempPath & "KCadDataUndo4.DAT")
                Else
                    Kill(TempPath & "KCadDataUndo4.DAT")
                End If
            End If
        ElseIf KidoPCdaiTotalNo = 5 Then
            If Dir(TempPath & "KCadDataUndo5.DAT") <> "" Then
                If HozonHenkoChk2 Then
                    System.IO.File.Delete(TempPath & "KCadDataUndo5.DAT")
                Else
                    Kill(TempPath & "KCadDataUndo5.DAT")
                End If
            End If
        ElseIf KidoPCdaiTotalNo = 6 Then
            If Dir(TempPath & "KCadDataUndo6.DAT") <> "" Then
                If HozonHenkoChk2 Then
                    System.IO.File.Delete(TempPath & "KCadDataUndo6.DAT")
                Else
                    Kill(TempPath & "KCadDataUndo6.DAT")
                End If
            End If
        ElseIf KidoPCdaiTotalNo = 7 Then
            If Dir(TempPath & "KCadDataUndo7.DAT") <> "" Then
                If HozonHenkoChk2 Then
                    System.IO.File.Delete(TempPath & "KCadDataUndo7.DAT")
                Else
                    Kill(TempPath & "KCadDataUndo7.DAT")
                End If
            End If
        ElseIf KidoPCdaiTotalNo = 8 Then
            If Dir(TempPath & "KCadDataUndo8.DAT") <> "" Then
                If HozonHenkoChk2 Then
                    System.IO.File.Delete(TempPath & "KCadDataUndo8.DAT")
                Else
                    Kill(TempPath & "KCadDataUndo8.DAT")
                End If
            End If
        ElseIf KidoPCdaiTotalNo = 9 Then
            If Dir(TempPath & "KCadDataUndo9.DAT") <> "" Then
                If HozonHenkoChk2 Then
                    System.IO.File.Delete(TempPath & "KCadDataUndo9.DAT")
                Else
                    Kill(TempPath & "KCadDataUndo9.DAT")
                End If
            End If
        ElseIf KidoPCdaiTotalNo = 10 Then
            ' The routine ends after this branch without returning anything, so callers cannot
            ' tell whether either file was actually present or removed.
            If Dir(TempPath & "KCadDataUndo10.DAT") <> "" Then
                If HozonHenkoChk2 Then
                    System.IO.File.Delete(TempPath & "KCadDataUndo10.DAT")
                Else
                    Kill(TempPath & "KCadDataUndo10.DAT")
                End If
            End If
        End If
    End Sub
End Class
