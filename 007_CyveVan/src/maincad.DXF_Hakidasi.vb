' Writes straight-line entities in DXF text format to the open file `fileNO`, all on layer "11"
' with the CONTINUOUS linetype. Each routine sets its line ends from `dInjiLeft`, `dInjiTop`,
' `dInjiWW1` and `dInjiWW2`, plus fixed offsets of 18100, 9100, 11000 or 10000. These values must
' be set before a routine is called. Every LINE record starts with its entity name and ends by
' writing group code 0, so the caller must already have written a "  0" line before each call.
' After each call, the next text written must be an entity name or another section marker.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Declared with no type, so it holds an Object. `DXF_Hakidasi5` reads it as the lower Y of the
    ''' vertical line it draws at `dInjiLeft` + 9100.
    ''' </summary>
    Dim dInjiWW2
    Dim dInjiWW3
    ''' <summary>
    ''' Writes one horizontal line along `dInjiTop` with color number 4, from `dInjiLeft` to 18100
    ''' units to its right.
    ''' </summary>
    Private Sub DXF_Hakidasi31()
        'ST-4
        PrintLine(fileNO, "LINE")
        PrintLine(fileNO, "  8")
        PrintLine(fileNO, "11")
        PrintLine(fileNO, "  6")
        PrintLine(fileNO, "CONTINUOUS")
        PrintLine(fileNO, " 62")
        PrintLine(fileNO, "     4")
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 11")
        ' For example, with `dInjiLeft` = 500 the line ends at X = 18600, and both Y values are
        ' `dInjiTop`.
        PrintLine(fileNO, dInjiLeft + 18100)
        PrintLine(fileNO, " 21")
        PrintLine(fileNO, dInjiTop)
        ' This group code 0 ends the LINE and announces the next entity, so the next text written
        ' must be an entity name.
        PrintLine(fileNO, "  0")
    End Sub
    ''' <summary>
    ''' Draws the same top line as `DXF_Hakidasi31` but in color 5. It then adds two verticals, at
    ''' the left end and at `dInjiLeft` + 18100, each running from `dInjiWW1` to `dInjiTop`.
    ''' Together they give an open three-sided outline.
    ''' </summary>
    Private Sub DXF_Hakidasi4()
        PrintLine(fileNO, "LINE")
        PrintLine(fileNO, "  8")
        PrintLine(fileNO, "11")
        PrintLine(fileNO, "  6")
        PrintLine(fileNO, "CONTINUOUS")
        PrintLine(fileNO, " 62")
        PrintLine(fileNO, "     5")
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 11")
        PrintLine(fileNO, dInjiLeft + 18100)
        PrintLine(fileNO, " 21")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, "  0")
        '****************************************
        PrintLine(fileNO, "LINE")
        PrintLine(fileNO, "  8")
        PrintLine(fileNO, "11")
        PrintLine(fileNO, "  6")
        PrintLine(fileNO, "CONTINUOUS")
        PrintLine(fileNO, " 62")
        PrintLine(fileNO, "     5")
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft)
        PrintLine(fileNO, " 20")
        ' The start Y comes from `dInjiWW1` and the end Y from `dInjiTop`, while both X values are
        ' equal. This makes the segment vertical.
        PrintLine(fileNO, dInjiWW1)                 'ST-2CL
        PrintLine(fileNO, " 11")
        PrintLine(fileNO, dInjiLeft)
        PrintLine(fileNO, " 21")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, "  0")
        '****************************************
        '****************************************
        PrintLine(fileNO, "LINE")
        PrintLine(fileNO, "  8")
        PrintLine(fileNO, "11")
        PrintLine(fileNO, "  6")
        PrintLine(fileNO, "CONTINUOUS")
        PrintLine(fileNO, " 62")
        PrintLine(fileNO, "     5")
        PrintLine(fileNO, " 10")
        ' The right vertical uses the same 18100 offset as the top line, so its upper end meets
        ' that line's right end.
        PrintLine(fileNO, dInjiLeft + 18100)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiWW1)                 'ST-2CR
        PrintLine(fileNO, " 11")
        PrintLine(fileNO, dInjiLeft + 18100)
        PrintLine(fileNO, " 21")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, "  0")
        '****************************************
    End Sub
    ''' <summary>
    ''' Writes the same three color-5 lines as `DXF_Hakidasi4`. It then adds a fourth vertical at
    ''' `dInjiLeft` + 9100, whose lower end is `dInjiWW2` instead of `dInjiWW1`.
    ''' </summary>
    Private Sub DXF_Hakidasi5()                 'ST-7
        '立上★立上★立上★立上★立上★立上★
        PrintLine(fileNO, "LINE")
        PrintLine(fileNO, "  8")
        PrintLine(fileNO, "11")
        PrintLine(fileNO, "  6")
        PrintLine(fileNO, "CONTINUOUS")
        PrintLine(fileNO, " 62")
        PrintLine(fileNO, "     5")
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 11")
        PrintLine(fileNO, dInjiLeft + 18100)
        PrintLine(fileNO, " 21")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, "  0")
        '立上(内側:2CL)
        PrintLine(fileNO, "LINE")
        PrintLine(fileNO, "  8")
        PrintLine(fileNO, "11")
        PrintLine(fileNO, "  6")
        PrintLine(fileNO, "CONTINUOUS")
        PrintLine(fileNO, " 62")
        PrintLine(fileNO, "     5")
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiWW1)             'ST-2L
        PrintLine(fileNO, " 11")
        PrintLine(fileNO, dInjiLeft)
        PrintLine(fileNO, " 21")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, "  0")
        '立上(内側:2CR)
        PrintLine(fileNO, "LINE")
        PrintLine(fileNO, "  8")
        PrintLine(fileNO, "11")
        PrintLine(fileNO, "  6")
        PrintLine(fileNO, "CONTINUOUS")
        PrintLine(fileNO, " 62")
        PrintLine(fileNO, "     5")
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 18100)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiWW1)             'ST-2R
        PrintLine(fileNO, " 11")
        PrintLine(fileNO, dInjiLeft + 18100)
        PrintLine(fileNO, " 21")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, "  0")
        '立上★立上★立上★立上★立上★立上★
        '************************************************
        '枠★★枠★★枠★★枠★★枠★★枠★★
        PrintLine(fileNO, "LINE")
        PrintLine(fileNO, "  8")
        PrintLine(fileNO, "11")
        PrintLine(fileNO, "  6")
        PrintLine(fileNO, "CONTINUOUS")
        PrintLine(fileNO, " 62")
        PrintLine(fileNO, "     5")
        PrintLine(fileNO, " 10")
        ' The X is a fixed 9100 from the left edge, so it does not track any other value. For
        ' example, with `dInjiLeft` = 500 the line stands at X = 9600.
        PrintLine(fileNO, dInjiLeft + 9100)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiWW2)             'ST-1L
        PrintLine(fileNO, " 11")
        PrintLine(fileNO, dInjiLeft + 9100)
        PrintLine(fileNO, " 21")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, "  0")
        '枠★★枠★★枠★★枠★★枠★★枠★★
    End Sub
    ''' <summary>
    ''' Writes one color-5 horizontal line along `dInjiTop` from `dInjiLeft`. Its length depends on
    ''' `SetugoDXFChk`.
    ''' </summary>
    Private Sub DXF_Hakidasi6()              'ST-11
        '兼用★兼用★兼用★兼用★兼用★兼用★
        '3.通し+兼用柱(外側)
        If SetugoDXFChk = 0 Then        '接合頭位置ON
            PrintLine(fileNO, "LINE")
            PrintLine(fileNO, "  8")
            PrintLine(fileNO, "11")
            PrintLine(fileNO, "  6")
            PrintLine(fileNO, "CONTINUOUS")
            PrintLine(fileNO, " 62")
            PrintLine(fileNO, "     5")
            PrintLine(fileNO, " 10")
            PrintLine(fileNO, dInjiLeft)
            PrintLine(fileNO, " 20")
            PrintLine(fileNO, dInjiTop)
            PrintLine(fileNO, " 11")
            PrintLine(fileNO, dInjiLeft + 11000)
            PrintLine(fileNO, " 21")
            PrintLine(fileNO, dInjiTop)
            PrintLine(fileNO, "  0")
        Else
            PrintLine(fileNO, "LINE")
            PrintLine(fileNO, "  8")
            PrintLine(fileNO, "11")
            PrintLine(fileNO, "  6")
            PrintLine(fileNO, "CONTINUOUS")
            PrintLine(fileNO, " 62")
            PrintLine(fileNO, "     5")
            PrintLine(fileNO, " 10")
            PrintLine(fileNO, dInjiLeft)
            PrintLine(fileNO, " 20")
            PrintLine(fileNO, dInjiTop)
            PrintLine(fileNO, " 11")
            ' This is 1000 shorter than the other branch. With `dInjiLeft` = 500 the line ends at
            ' X = 10500 instead of 11500.
            PrintLine(fileNO, dInjiLeft + 10000)
            PrintLine(fileNO, " 21")
            PrintLine(fileNO, dInjiTop)
            PrintLine(fileNO, "  0")
        End If

    End Sub
End Class
