Imports System.Reflection

' The forms are the program's default instances and share one display, so the tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Module TestSupport

    ''' <summary>Bytes of a save as Ruby's Marshal lays it out: a string gives its ASCII bytes, a number one byte.</summary>
    Function Bytes(ParamArray parts() As Object) As Byte()
        Dim out As New List(Of Byte)
        For Each part In parts
            If TypeOf part Is String Then
                out.AddRange(System.Text.Encoding.ASCII.GetBytes(CStr(part)))
            Else
                out.Add(CByte(part))
            End If
        Next
        Return out.ToArray()
    End Function

    ''' <summary>
    ''' A small save: a party with @gold 1234, @steps 300 and its item, weapon and armour hashes, an
    ''' actor with @exp 70000, @hp 200, @mp 0, @level 12, @weapon_id 3, three skills and four flags
    ''' (@visible is nil), and the system's @save_count 7. The other keys of the grids are missing.
    ''' </summary>
    Function SampleSave() As Byte()
        Return Bytes(4, 8, "[", 8, "o:", 15, "Game_Party", 7,
                     ":", 10, "@goldi", 2, &HD2, 4,
                     ":", 11, "@stepsi", 2, &H2C, 1,
                     ":", 11, "@items{", 7, "i", 6, "i", 10, "i", 1, 200, "i", 104,
                     ":", 13, "@weapons{", 6, "i", 8, "i", 6,
                     ":", 12, "@armors{", 0,
                     "o:", 15, "Game_Actor", 12,
                     ":", 9, "@expi", 3, &H70, &H11, 1,
                     ":", 8, "@hpi", 1, 200,
                     ":", 8, "@mpi", 0,
                     ":", 11, "@leveli", 17,
                     ":", 15, "@weapon_idi", 8,
                     ":", 12, "@skills[", 8, "i", 6, "i", 1, 130, "i", 2, &HE8, 3,
                     ":", 14, "@immortalT",
                     ":", 12, "@hiddenF",
                     ":", 19, "@save_disabledF",
                     ":", 13, "@visible0",
                     "o:", 16, "Game_System", 6,
                     ":", 16, "@save_counti", 12)
    End Function

    ''' <summary>data with the first run of bytes that equals part replaced by replacement.</summary>
    Function Replaced(data As Byte(), part As Byte(), replacement As Byte()) As Byte()
        For at = 0 To data.Length - part.Length
            If data.Skip(at).Take(part.Length).SequenceEqual(part) Then
                Return data.Take(at).Concat(replacement).Concat(data.Skip(at + part.Length)).ToArray()
            End If
        Next
        Throw New ArgumentException("part not found")
    End Function

    ''' <summary>Writes data to a new file in a folder of its own and returns its path.</summary>
    Function NewFile(data As Byte()) As String
        Dim folder = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(folder)
        Dim file = Path.Combine(folder, "Save1.rvdata")
        IO.File.WriteAllBytes(file, data)
        Return file
    End Function

    ''' <summary>Shows the main window as the program does: its default instance.</summary>
    Function ShowForm1() As Form1
        Dim form = RM_Generic_Save_Editor.My.MyProject.Forms.Form1
        form.Show()
        Application.DoEvents()
        Return form
    End Function

    ''' <summary>
    ''' Runs click, which opens a modal window, answers that window with answer once it is shown,
    ''' and returns it.
    ''' </summary>
    Function AnswerModal(click As Action, answer As Action(Of Form)) As Form
        Dim shown As Form = Nothing
        Dim timer As New Timer() With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   shown = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Modal)
                                   If shown IsNot Nothing Then
                                       timer.Stop()
                                       answer(shown)
                                   End If
                               End Sub
        timer.Start()
        click()
        timer.Dispose()
        Return shown
    End Function

    ''' <summary>Runs click and returns the text of the message box that it shows, closing the box.</summary>
    Function MessageShown(click As Action) As String
        Dim box = AnswerModal(click, Sub(f) f.Close())
        Return CStr(box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box))
    End Function

    ''' <summary>Chooses file with 選擇存檔 (Button1), typing its path into the file dialog.</summary>
    Sub ChooseSave(form As Form1, file As String)
        AnswerModal(AddressOf form.Button1.PerformClick,
                    Sub(dialog)
                        dialog.Controls.OfType(Of ComboBox)().Single(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = file
                        CType(dialog.AcceptButton, Button).PerformClick()
                    End Sub)
    End Sub

    ''' <summary>Clicks a cell, as the mouse does: it becomes the current cell, then CellClick is raised.</summary>
    Sub ClickCell(grid As DataGridView, column As Integer, row As Integer)
        grid.CurrentCell = grid(column, row)
        GetType(DataGridView).GetMethod("OnCellClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(grid, {New DataGridViewCellEventArgs(column, row)})
    End Sub

    ''' <summary>Types text into a cell and commits it, as a user does.</summary>
    Sub TypeInto(grid As DataGridView, column As Integer, row As Integer, text As String)
        grid.CurrentCell = grid(column, row)
        grid.BeginEdit(True)
        grid.EditingControl.Text = text
        grid.EndEdit()
        Application.DoEvents()
    End Sub

    ''' <summary>The data cells of a grid, one string a row, fields split by a comma.</summary>
    Function Rows(grid As DataGridView, ParamArray columns() As Integer) As String()
        Return Enumerable.Range(0, grid.RowCount).Select(Function(r) String.Join(",", columns.Select(Function(c) Trim(CStr(grid(c, r).Value))))).ToArray()
    End Function

End Module
