Imports System.IO
Imports System.Reflection
Imports CyveVan

''' <summary>Starts and closes maincad for the tests as the program does, each start from Module1 as a new process has it.</summary>
Public Module Cad

    ' Module1 as a new process has it, taken before the first start: each start begins from it.
    Private ReadOnly Fresh As Dictionary(Of FieldInfo, Object) = GetType(Module1).GetFields(BindingFlags.Static Or BindingFlags.Public Or BindingFlags.NonPublic).Where(Function(f) Not f.IsLiteral AndAlso Not f.IsInitOnly).ToDictionary(Function(f) f, Function(f) Copy(f.GetValue(Nothing)))
    Private ReadOnly Temp As String = Directory.CreateDirectory(Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), "tmp")).FullName & "/"

    Private Function Copy(ByVal v As Object) As Object
        Return If(TypeOf v Is Array, DirectCast(v, Array).Clone(), v)
    End Function

    ''' <summary>maincad as a new start gives it: one still shown from the test before is closed first.</summary>
    Public Function Shown() As maincad
        If CyveVan.My.MyProject.Forms.maincad.Visible Then Close()
        Return Start()
    End Function

    Public Function Start() As maincad
        For Each kv In Fresh
            kv.Key.SetValue(Nothing, Copy(kv.Value))
        Next
        Dialogs.Answer()
        Dim main = CyveVan.My.MyProject.Forms.maincad
        ' the start counter and undo files in this run's own temp folder, apart from other running copies
        GetType(maincad).GetField("TempPath", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(main, Temp)
        main.Show()
        Application.DoEvents()
        Return main
    End Function

    ''' <summary>The mouse event of a button b at drawing point x, y of main's board, converted as the board converts it.</summary>
    Public Function BordArgs(ByVal main As maincad, ByVal x As Double, ByVal y As Double, ByVal b As MouseButtons) As MouseEventArgs
        Dim w = Int(main.main_bord.Width / scaleFactor)
        Dim h = Int(main.main_bord.Height / scaleFactor)
        Dim w1 = Int((0 - w) / 2 - w * GentenX)
        Dim h1 = Int(h / 2 + h * GentenY)
        Return New MouseEventArgs(b, 1, CInt((x - w1) * scaleFactor), CInt((h1 - y) * scaleFactor), 0)
    End Function

    ''' <summary>A press and release of button b at drawing point x, y of main's board.</summary>
    Public Sub Klik(ByVal main As maincad, ByVal x As Double, ByVal y As Double, Optional ByVal b As MouseButtons = MouseButtons.Left)
        Dim a = BordArgs(main, x, y, b)
        Dialogs.CallRoutine(main, "main_bord_MouseDown", main.main_bord, a)
        Dialogs.CallRoutine(main, "main_bord_MouseUp", main.main_bord, a)
    End Sub

    ''' <summary>A new drawing with the plan of floor 1 shown on main's board, as the 1F button shows it, snapping to the grid.</summary>
    Public Sub Floor1(ByVal main As maincad)
        FileNew()
        GetType(maincad).GetField("GamenHyojiChk", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(main, False)
        Kaisu = 1
        main.ToolStrip概要.Checked = False
        Dialogs.CallRoutine(main, "GamenSaihyoji")
        main.RadioButtonグリッド.Checked = True
    End Sub

    Public Sub Close(Optional ByVal answer As DialogResult = DialogResult.Yes)
        Dialogs.Answer(answer)
        CyveVan.My.MyProject.Forms.maincad.Close()
    End Sub

End Module
