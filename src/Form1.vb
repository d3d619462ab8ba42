' Edits a user-chosen file through six grids: one of named numeric values, three of paired
' numbers, one of single numbers and one of three-state flags. Button1 puts the path into filename
' and triggers Button2, which fills every grid by passing each row's signature, or a section
' marker such as "@items{", to the find helpers. Button3 copies the file to a backup beside itself
' and writes the grids back through the matching write helpers in the same order. Flag states live
' in tab6TF rather than in the combo cells, and the editing events keep the two in step. Numeric
' edits pass through one shared validator that keeps them between 0 and 999999999, and two buttons
' convert every caption between Traditional and Simplified Chinese, which also chooses the message
' resources through isTW.
Imports System.IO
Imports Microsoft.VisualBasic.FileIO

Public Class Form1

    ''' <summary>
    ''' Path of the chosen file, shared by the pick, load and save handlers; load and save check it
    ''' with File.Exists before reading or writing.
    ''' </summary>
    Dim filename As String = ""

    ''' <summary>
    ''' Delete-button columns, one per list grid. Load adds each before binding the data, so the
    ''' button sits at grid column 0 and the table's columns start at grid column 1; the click
    ''' handlers and the save loops depend on that offset.
    ''' </summary>
    Dim buttonColumn2 As New DataGridViewButtonColumn()
    Dim buttonColumn3 As New DataGridViewButtonColumn()
    Dim buttonColumn4 As New DataGridViewButtonColumn()
    Dim buttonColumn5 As New DataGridViewButtonColumn()

    ''' <summary>
    ''' Yes/no combo column for DataGridView6, also added before binding, so table column n appears
    ''' at grid column n + 1.
    ''' </summary>
    Dim cmbColumn As New DataGridViewComboBoxColumn()
    Dim isFileSelected As Boolean = False

    ''' <summary>
    ''' Kept state of each DataGridView6 row as "1", "0" or "?". The combo cells are refreshed from
    ''' it, and it alone decides what is written on save; its 12 slots limit the flag grid to at
    ''' most 12 rows.
    ''' </summary>
    Dim tab6TF() As String = New String(11) {"?", "?", "?", "?", "?", "?", "?", "?", "?", "?", "?", "?"} 'Win XP normal word coding, ? = unknown , 1 = true , 0 = false

    ''' <summary>
    ''' Chooses the message resource: fileNotFound while True, fileNotFound2 after Button7 clears
    ''' it.
    ''' </summary>
    Public isTW As Boolean = True

    ''' <summary>
    ''' Builds the extra grid columns, then binds each grid to a table from the Get* helpers; the
    ''' added columns must come first for the column offsets used elsewhere. EditOnEnter puts a cell
    ''' into edit mode as soon as it gets focus, so a single click opens the text box or combo.
    ''' </summary>
    Private Sub Form1_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        buttonColumn2.Name = "buttonColumn2"
        buttonColumn2.HeaderText = My.Resources.del
        buttonColumn2.Text = My.Resources.del
        buttonColumn2.UseColumnTextForButtonValue = True
        DataGridView2.Columns.Add(buttonColumn2)

        buttonColumn3.Name = "buttonColumn3"
        buttonColumn3.HeaderText = My.Resources.del
        buttonColumn3.Text = My.Resources.del
        buttonColumn3.UseColumnTextForButtonValue = True
        DataGridView3.Columns.Add(buttonColumn3)

        buttonColumn4.Name = "buttonColumn4"
        buttonColumn4.HeaderText = My.Resources.del
        buttonColumn4.Text = My.Resources.del
        buttonColumn4.UseColumnTextForButtonValue = True
        DataGridView4.Columns.Add(buttonColumn4)

        buttonColumn5.Name = "buttonColumn5"
        buttonColumn5.HeaderText = My.Resources.del
        buttonColumn5.Text = My.Resources.del
        buttonColumn5.UseColumnTextForButtonValue = True
        DataGridView5.Columns.Add(buttonColumn5)

        cmbColumn.Name = "cmbColumn"
        cmbColumn.HeaderText = "是/否"
        ' The list holds only the choices from BindTF; each entry shows its Name and stores its
        ' Value.
        cmbColumn.MaxDropDownItems = 2
        cmbColumn.ValueMember = "Value" 'Class member 
        cmbColumn.DisplayMember = "Name" 'Class member  
        cmbColumn.DataSource = BindTF()
        DataGridView6.Columns.Add(cmbColumn)

        ' DataGridView1 has no added column, so its name, signature and value sit at grid columns
        ' 0, 1 and 2.
        DataGridView1.DataSource = GetTable()
        DataGridView2.DataSource = GetItemTable()
        DataGridView3.DataSource = GetItemTable()
        DataGridView4.DataSource = GetItemTable()
        DataGridView5.DataSource = GetSkillTable()
        DataGridView6.DataSource = GetTableTF()

        DataGridView1.EditMode = DataGridViewEditMode.EditOnEnter
        DataGridView2.EditMode = DataGridViewEditMode.EditOnEnter
        DataGridView3.EditMode = DataGridViewEditMode.EditOnEnter
        DataGridView4.EditMode = DataGridViewEditMode.EditOnEnter
        DataGridView5.EditMode = DataGridViewEditMode.EditOnEnter
        DataGridView6.EditMode = DataGridViewEditMode.EditOnEnter


    End Sub


    Private Sub Button4_Click(sender As System.Object, e As System.EventArgs) Handles Button4.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Preselects the last chosen path in the dialog. On OK it stores the new path and puts the
    ''' caret at the end of the text box so the end of the file name stays visible. It then loads
    ''' the file at once by clicking Button2.
    ''' </summary>
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        OpenFileDialog1.FileName = filename
        OpenFileDialog1.InitialDirectory = Application.StartupPath
        OpenFileDialog1.Filter = "All files (*.*)|*.*"
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            isFileSelected = True
            TextBox_File.Text = OpenFileDialog1.FileName
            TextBox_File.SelectionStart = TextBox_File.TextLength
            filename = OpenFileDialog1.FileName
            Button2.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' Reads every grid from the file. The progress bar runs to 240: the constants loop fills 0 to
    ''' 100, each of the four list sections adds 10 (reaching 140), and the flag rows add 100 spread
    ''' over their count, after which the bar is pinned to the maximum. The form stays disabled for
    ''' the whole read, so no edit can land in a half-filled grid.
    ''' </summary>
    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        If File.Exists(filename) = False Then
            If isTW Then
                MessageBox.Show(My.Resources.fileNotFound)
            Else
                MessageBox.Show(My.Resources.fileNotFound2)
            End If
            Exit Sub
        End If
        Me.Enabled = False
        ProgressBar1.Maximum = 240

        ' Each constant row gives its signature in column 1 and gets back the value read from the
        ' file in column 2. Progress here is the share done: with 4 rows, row 0 sets 25 and row 3
        ' sets 100.
        For i As Integer = 0 To DataGridView1.RowCount - 1
            'works on constants
            DataGridView1.Rows(i).Cells(2).Value = findSignature(DataGridView1.Rows(i).Cells(1).Value, filename)
            ProgressBar1.Value = CInt(100 * (i + 1) / DataGridView1.RowCount)
        Next

        'items
        DataGridView2.DataSource.Rows.clear()
        ' The helper returns a flat array of alternating pair values; with 6 entries the loop adds
        ' 3 rows, from entries 0-1, 2-3 and 4-5. When Nothing is returned, the grid stays empty
        ' and the count box keeps its old text.
        Dim InitA() As String = findSigForItems("@items{", filename)
        Dim itemsN As Integer
        If Not InitA Is Nothing Then
            itemsN = InitA.Length / 2
            TextBox_itemsN.Text = itemsN
            For i As Integer = 0 To itemsN - 1
                DataGridView2.DataSource.Rows.Add(InitA(i * 2), InitA(i * 2 + 1))
            Next
        End If

        ProgressBar1.Value += 10

        'weapons
        DataGridView3.DataSource.Rows.clear()
        ' Same alternating pairs as the items section, read under the weapons marker into
        ' DataGridView3.
        Dim InitB() As String = findSigForItems("@weapons{", filename)
        Dim weaponsN As Integer
        If Not InitB Is Nothing Then
            weaponsN = InitB.Length / 2
            TextBox_weaponsN.Text = weaponsN
            For j As Integer = 0 To weaponsN - 1
                DataGridView3.DataSource.Rows.Add(InitB(j * 2), InitB(j * 2 + 1))
            Next
        End If

        ProgressBar1.Value += 10

        'armors
        DataGridView4.DataSource.Rows.clear()
        Dim InitC() As String = findSigForItems("@armors{", filename)
        Dim armorsN As Integer
        If Not InitC Is Nothing Then
            armorsN = InitC.Length / 2
            TextBox_armorsN.Text = armorsN
            For k As Integer = 0 To armorsN - 1
                DataGridView4.DataSource.Rows.Add(InitC(k * 2), InitC(k * 2 + 1))
            Next
        End If

        ProgressBar1.Value += 10

        'skills
        DataGridView5.DataSource.Rows.clear()
        ' Skills come back as one value per entry rather than in pairs, so each entry becomes its
        ' own row and the count is the array length.
        Dim InitD() As String = findSigForSkills("@skills[", filename)
        Dim skillsN As Integer
        If Not InitD Is Nothing Then
            skillsN = InitD.Length
            TextBox_skillsN.Text = skillsN
            For l As Integer = 0 To skillsN - 1
                DataGridView5.DataSource.Rows.Add(InitD(l))
            Next
        End If

        ProgressBar1.Value += 10
        ' Each flag row's signature (grid column 2) is looked up. The result is kept in tab6TF and
        ' mirrored into the combo cell, and anything other than "1" or "0" is shown as no choice.
        ' Row m writes tab6TF(m), so the loop needs no more rows than the array has slots.
        For m As Integer = 0 To DataGridView6.RowCount - 1
            Dim Com As DataGridViewComboBoxCell
            Com = DataGridView6.Rows(m).Cells(0)
            tab6TF(m) = findSigForTF(DataGridView6.Rows(m).Cells(2).Value, filename)
            If tab6TF(m).Equals("1") Then 'win XP normal codeing, 1 = true , 0 = false
                Com.Value = "1"
            ElseIf tab6TF(m).Equals("0") Then 'win XP normal codeing, 1 = true , 0 = false
                Com.Value = "0"
            Else
                Com.Value = Nothing
            End If
            ' Adds a fractional share, rounded to Integer by the assignment; with 5 rows each step
            ' adds 20.
            ProgressBar1.Value += 100 / DataGridView6.RowCount
        Next
        ProgressBar1.Value = ProgressBar1.Maximum
        Me.Enabled = True

        ' Switching the scroll bars off and back on after the rows were replaced makes each list
        ' grid lay them out again for its new row count.
        DataGridView2.ScrollBars = ScrollBars.None
        DataGridView3.ScrollBars = ScrollBars.None
        DataGridView4.ScrollBars = ScrollBars.None
        DataGridView5.ScrollBars = ScrollBars.None
        DataGridView2.ScrollBars = ScrollBars.Both
        DataGridView3.ScrollBars = ScrollBars.Both
        DataGridView4.ScrollBars = ScrollBars.Both
        DataGridView5.ScrollBars = ScrollBars.Both
    End Sub

    ''' <summary>
    ''' Writes every grid back to the file. A copy of the current file is made first at the same
    ''' path plus ".orz". Any older copy is deleted beforehand, because File.Copy without overwrite
    ''' fails when the target exists. The write order and progress steps mirror the load in
    ''' Button2_Click.
    ''' </summary>
    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs) Handles Button3.Click
        If File.Exists(filename) Then
            If File.Exists(filename + ".orz") Then File.Delete(filename + ".orz")
            File.Copy(filename, filename + ".orz")
        Else
            If isTW Then
                MessageBox.Show(My.Resources.fileNotFound)
            Else
                MessageBox.Show(My.Resources.fileNotFound2)
            End If
            Exit Sub
        End If
        Me.Enabled = False
        ProgressBar1.Maximum = 240

        ' Each constant is written under its signature. Val turns the cell text into a number and
        ' gives 0 for text that doesn't start with one.
        For i As Integer = 0 To DataGridView1.RowCount - 1
            'works on constants
            writeValue(DataGridView1.Rows(i).Cells(1).Value, filename, Val(DataGridView1.Rows(i).Cells(2).Value))
            ProgressBar1.Value = CInt(((i + 1) * 100) / DataGridView1.RowCount)
        Next

        'items
        Dim outputItemsA(DataGridView2.RowCount * 2 - 1) As String
        ' Flattens the pairs for the write helper: row r fills entries 2r and 2r+1 from grid
        ' columns 1 and 2. So 3 rows make entries 0 to 5, with i2 = 0, 2 and 4. With no rows, the
        ' array is declared with upper bound -1, which is empty.
        For i2 As Integer = 0 To DataGridView2.RowCount * 2 - 1 Step 2
            outputItemsA(i2) = DataGridView2.Rows(CInt(i2 / 2)).Cells(1).Value
            outputItemsA(i2 + 1) = DataGridView2.Rows(CInt(i2 / 2)).Cells(2).Value
        Next
        writeItems("@items{", filename, outputItemsA)

        ProgressBar1.Value += 10

        'weapons
        Dim outputItemsB(DataGridView3.RowCount * 2 - 1) As String
        For i2 As Integer = 0 To DataGridView3.RowCount * 2 - 1 Step 2
            outputItemsB(i2) = DataGridView3.Rows(CInt(i2 / 2)).Cells(1).Value
            outputItemsB(i2 + 1) = DataGridView3.Rows(CInt(i2 / 2)).Cells(2).Value
        Next
        writeItems("@weapons{", filename, outputItemsB)

        ProgressBar1.Value += 10

        'armors
        Dim outputItemsC(DataGridView4.RowCount * 2 - 1) As String
        For i2 As Integer = 0 To DataGridView4.RowCount * 2 - 1 Step 2
            outputItemsC(i2) = DataGridView4.Rows(CInt(i2 / 2)).Cells(1).Value
            outputItemsC(i2 + 1) = DataGridView4.Rows(CInt(i2 / 2)).Cells(2).Value
        Next
        writeItems("@armors{", filename, outputItemsC)

        ProgressBar1.Value += 10

        'skills
        Dim outputItemsD(DataGridView5.RowCount - 1) As String
        ' One entry per skill row, taken from grid column 1, the table's only data column.
        For i2 As Integer = 0 To DataGridView5.RowCount - 1
            outputItemsD(i2) = DataGridView5.Rows(i2).Cells(1).Value
        Next
        writeSkills("@skills[", filename, outputItemsD)

        ProgressBar1.Value += 10
        ' Only rows whose kept state is "1" or "0" are written; a row left at "?" keeps whatever
        ' the file already holds.
        For i6 As Integer = 0 To DataGridView6.RowCount - 1
            If tab6TF(i6).Equals("1") Then 'win XP normal codeing, 1 = true , 0 = false
                writeTF(DataGridView6.Rows(i6).Cells(2).Value, filename, 1)
            ElseIf tab6TF(i6).Equals("0") Then 'win XP normal codeing, 1 = true , 0 = false
                writeTF(DataGridView6.Rows(i6).Cells(2).Value, filename, 0)
            End If
            ' Same fractional progress step as in the load loop.
            ProgressBar1.Value += 100 / DataGridView6.RowCount
        Next
        ProgressBar1.Value = ProgressBar1.Maximum
        Me.Enabled = True

    End Sub

    Private Sub Button5_Click(sender As System.Object, e As System.EventArgs) Handles Button5.Click
        ' Shows the shared default instance of Form2 without blocking this form.
        Form2.Show()
    End Sub

    ''' <summary>
    ''' A click on the button column (grid column 0) of a real row deletes that row from the bound
    ''' table and lowers the count box. Header clicks have RowIndex -1 and are skipped.
    ''' </summary>
    Private Sub DataGridView2_CellClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellClick

        'Checks to see if the column index was 0, corresponding to the button cells, and that the rowindex is not negative, otherwise you may get index out of bounds exception later
        If e.ColumnIndex = 0 And e.RowIndex > -1 Then
            ' The row is deleted from the bound table: Mono's Rows.Remove takes it off the grid
            ' only, and the grid would then show the table's rows shifted.
            DataGridView2.Rows(e.RowIndex).DataBoundItem.Delete()
            ' VB converts the count box text to a number for the subtraction and back to text. The
            ' box stays in step with the rows only through these handlers and the add buttons.
            TextBox_itemsN.Text -= 1
        End If
    End Sub

    Private Sub DataGridView3_CellClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView3.CellClick

        'Checks to see if the column index was 0, corresponding to the button cells, and that the rowindex is not negative, otherwise you may get index out of bounds exception later
        If e.ColumnIndex = 0 And e.RowIndex > -1 Then
            DataGridView3.Rows(e.RowIndex).DataBoundItem.Delete()
            TextBox_weaponsN.Text -= 1
        End If
    End Sub

    Private Sub DataGridView4_CellClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView4.CellClick
        'Checks to see if the column index was 0, corresponding to the button cells, and that the rowindex is not negative, otherwise you may get index out of bounds exception later
        If e.ColumnIndex = 0 And e.RowIndex > -1 Then
            DataGridView4.Rows(e.RowIndex).DataBoundItem.Delete()
            TextBox_armorsN.Text -= 1
        End If
    End Sub

    Private Sub DataGridView5_CellClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView5.CellClick
        'Checks to see if the column index was 0, corresponding to the button cells, and that the rowindex is not negative, otherwise you may get index out of bounds exception later
        If e.ColumnIndex = 0 And e.RowIndex > -1 Then
            DataGridView5.Rows(e.RowIndex).DataBoundItem.Delete()
            TextBox_skillsN.Text -= 1
        End If
    End Sub

    ''' <summary>
    ''' Writes 99 into grid column 2 of every row; the value reaches the file only when Button3
    ''' saves.
    ''' </summary>
    Private Sub ButtonAll99_2_Click(sender As System.Object, e As System.EventArgs) Handles ButtonAll99_2.Click
        For i As Integer = 0 To DataGridView2.RowCount - 1
            DataGridView2.Rows(i).Cells(2).Value = 99
        Next
    End Sub

    Private Sub ButtonAll99_3_Click(sender As System.Object, e As System.EventArgs) Handles ButtonAll99_3.Click
        For i As Integer = 0 To DataGridView3.RowCount - 1
            DataGridView3.Rows(i).Cells(2).Value = 99
        Next
    End Sub

    Private Sub ButtonAll99_4_Click(sender As System.Object, e As System.EventArgs) Handles ButtonAll99_4.Click
        For i As Integer = 0 To DataGridView4.RowCount - 1
            DataGridView4.Rows(i).Cells(2).Value = 99
        Next
    End Sub

    ''' <summary>
    ''' Appends a row with both values set to 1 and raises the count box to match.
    ''' </summary>
    Private Sub ButtonAdd_2_Click(sender As System.Object, e As System.EventArgs) Handles ButtonAdd_2.Click
        DataGridView2.DataSource.Rows.Add(1, 1)
        TextBox_itemsN.Text += 1
    End Sub

    Private Sub ButtonAdd_3_Click(sender As System.Object, e As System.EventArgs) Handles ButtonAdd_3.Click
        DataGridView3.DataSource.Rows.Add(1, 1)
        TextBox_weaponsN.Text += 1
    End Sub

    Private Sub ButtonAdd_4_Click(sender As System.Object, e As System.EventArgs) Handles ButtonAdd_4.Click
        DataGridView4.DataSource.Rows.Add(1, 1)
        TextBox_armorsN.Text += 1
    End Sub

    ''' <summary>
    ''' Skill rows hold a single value, so the new row gets just one 1.
    ''' </summary>
    Private Sub ButtonAdd_5_Click(sender As System.Object, e As System.EventArgs) Handles ButtonAdd_5.Click
        DataGridView5.DataSource.Rows.Add(1)
        TextBox_skillsN.Text += 1
    End Sub

    ''' <summary>
    ''' Copies each row's first value (grid column 1) into its second (grid column 2).
    ''' </summary>
    Private Sub ButtonAllEqual_2_Click(sender As System.Object, e As System.EventArgs) Handles ButtonAllEqual_2.Click
        For i As Integer = 0 To DataGridView2.RowCount - 1
            DataGridView2.Rows(i).Cells(2).Value = DataGridView2.Rows(i).Cells(1).Value
        Next
    End Sub

    Private Sub ButtonAllEqual_3_Click(sender As System.Object, e As System.EventArgs) Handles ButtonAllEqual_3.Click
        For i As Integer = 0 To DataGridView3.RowCount - 1
            DataGridView3.Rows(i).Cells(2).Value = DataGridView3.Rows(i).Cells(1).Value
        Next
    End Sub

    Private Sub ButtonAllEqual_4_Click(sender As System.Object, e As System.EventArgs) Handles ButtonAllEqual_4.Click
        For i As Integer = 0 To DataGridView4.RowCount - 1
            DataGridView4.Rows(i).Cells(2).Value = DataGridView4.Rows(i).Cells(1).Value
        Next
    End Sub

    ''' <summary>
    ''' Index 5 is the sixth tab, the flag grid. Each time it is shown, the combo cells are reset
    ''' from tab6TF, so they show the kept state rather than whatever a cell last displayed.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        If TabControl1.SelectedIndex = 5 Then
            For i As Integer = 0 To DataGridView6.RowCount - 1
                Dim Com As DataGridViewComboBoxCell
                Com = DataGridView6.Rows(i).Cells(0)

                If tab6TF(i).Equals("1") Then 'win XP normal codeing, 1 = true , 0 = false                    
                    Com.Value = "1"
                ElseIf tab6TF(i).Equals("0") Then 'win XP normal codeing, 1 = true , 0 = false                    
                    Com.Value = "0"
                Else
                    Com.Value = Nothing
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Mono opens the combo on its first item, whatever the cell holds: it starts at the state
    ''' kept for the row instead (是 is item 0, 否 item 1, "?" none), so a cell left without a
    ''' choice keeps it. Mono turns -1 set after 否 into 是, so the index is set twice.
    ''' </summary>
    Private Sub DataGridView6_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles DataGridView6.EditingControlShowing
        Dim Com As ComboBox = e.Control
        ' Position of the row's state in "10": "1" gives 0, "0" gives 1, and "?" is not found,
        ' which gives -1.
        Dim index As Integer = "10".IndexOf(tab6TF(DataGridView6.CurrentCell.RowIndex))
        Com.SelectedIndex = index
        Com.SelectedIndex = index
    End Sub

    ''' <summary>
    ''' After any flag edit, every row's state is rebuilt from its combo cell, so tab6TF follows
    ''' both stored values and display names. An empty or unknown cell becomes "?" and is then
    ''' skipped on save.
    ''' </summary>
    Private Sub DataGridView6_CellEndEdit(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView6.CellEndEdit
        For i As Integer = 0 To DataGridView6.RowCount - 1
            Dim Com As DataGridViewComboBoxCell
            Com = DataGridView6.Rows(i).Cells(0)
            ' Mono's combo cell keeps the name that was chosen (是 or 否) instead of its value.
            If Com.Value Is Nothing Then
                tab6TF(i) = "?"
            ElseIf Com.Value.Equals("1") Or Com.Value.Equals("是") Then 'win XP normal codeing, 1 = true , 0 = false                    
                tab6TF(i) = "1"
            ElseIf Com.Value.Equals("0") Or Com.Value.Equals("否") Then 'win XP normal codeing, 1 = true , 0 = false                    
                tab6TF(i) = "0"
            Else
                tab6TF(i) = "?"
            End If
        Next

    End Sub

    ''' <summary>
    ''' Mono parses the typed text before it raises CellValidating, so text that the Integer columns
    ''' can't hold raises DataError instead, and is checked here too.
    ''' </summary>
    Private Sub DataGridView_CellValidating(sender As Object, e As System.EventArgs) Handles DataGridView3.CellValidating, DataGridView2.CellValidating, DataGridView5.CellValidating, DataGridView4.CellValidating, DataGridView1.CellValidating, DataGridView2.DataError, DataGridView3.DataError, DataGridView4.DataError, DataGridView5.DataError

        ' Confirm that the cell is in edit mode. 
        Dim dgv As DataGridView = CType(sender, DataGridView)
        ' The handler serves both CellValidating and DataError of the numeric grids, hence the
        ' plain EventArgs; it reads from the grid's current cell rather than from e.
        Dim dgc As DataGridViewCell = dgv.CurrentCell
        ' Only a cell being edited has an editing control to read; otherwise the event passes
        ' through unchanged.
        If dgc.IsInEditMode Then
            ' Get the new value from the editing control. 
            Dim editingControl As Control = dgv.EditingControl
            Dim checkedValue As Integer
            Try
                ' Val returns a Double. Storing it in the Integer rounds it, and a value past the
                ' Integer range throws OverflowException, which is caught and treated as the
                ' ceiling. For example, "1e12" becomes 999999999, "-3.7" rounds to -4, and text
                ' with no leading number gives 0.
                checkedValue = Val(editingControl.Text)
            Catch ex As OverflowException
                checkedValue = 999999999
            End Try

            ' Negative numbers are made positive, and anything at or above 999999999 is held
            ' there; "-4" becomes 4.
            If checkedValue < 0 Then
                checkedValue = checkedValue * -1
            ElseIf checkedValue >= 999999999 Then
                checkedValue = 999999999
            End If
            ' Mono commits the text as it was typed after this event, so a number that the check
            ' changed is set again once that is done. An unchanged one is left alone: a button
            ' that took the focus from the cell may have set a new value by then.
            If editingControl.Text <> CStr(checkedValue) Then
                dgv.BeginInvoke(Sub() dgc.Value = checkedValue)
            End If
            ' The editing control shows the checked number at once, converted to text by VB.
            editingControl.Text = checkedValue
        End If
    End Sub


    Private Sub Button6_Click(sender As System.Object, e As System.EventArgs) Handles Button6.Click
        'TraditionalChinese 繁體 (2052) 
        Me.Text = StrConv(Me.Text, VbStrConv.TraditionalChinese, 2052)
        ' Converts every caption, tab title, header and label to Traditional Chinese with StrConv
        ' and locale argument 2052, then sets isTW so later messages use the fileNotFound
        ' resource.
        Button1.Text = StrConv(Button1.Text, VbStrConv.TraditionalChinese, 2052)
        Button2.Text = StrConv(Button2.Text, VbStrConv.TraditionalChinese, 2052)
        Button3.Text = StrConv(Button3.Text, VbStrConv.TraditionalChinese, 2052)
        Button4.Text = StrConv(Button4.Text, VbStrConv.TraditionalChinese, 2052)
        Button5.Text = StrConv(Button5.Text, VbStrConv.TraditionalChinese, 2052)
        ' The file box is converted only while no path has been chosen, so a chosen path is not
        ' altered by the conversion.
        If Not isFileSelected Then
            TextBox_File.Text = StrConv(TextBox_File.Text, VbStrConv.TraditionalChinese, 2052)
        End If
        TabPage1.Text = StrConv(TabPage1.Text, VbStrConv.TraditionalChinese, 2052)
        TabPage2.Text = StrConv(TabPage2.Text, VbStrConv.TraditionalChinese, 2052)
        TabPage3.Text = StrConv(TabPage3.Text, VbStrConv.TraditionalChinese, 2052)
        TabPage4.Text = StrConv(TabPage4.Text, VbStrConv.TraditionalChinese, 2052)
        TabPage5.Text = StrConv(TabPage5.Text, VbStrConv.TraditionalChinese, 2052)
        TabPage6.Text = StrConv(TabPage6.Text, VbStrConv.TraditionalChinese, 2052)
        ' Column 0 of the bound table is read-only, so it is unlocked while the names are
        ' rewritten and locked again afterwards.
        DataGridView1.DataSource.Columns(0).ReadOnly = False
        For i As Integer = 0 To DataGridView1.RowCount - 1
            'works on constants
            DataGridView1.Item(0, i).Value = StrConv(CStr(DataGridView1.Item(0, i).Value), VbStrConv.TraditionalChinese, 2052)
        Next
        DataGridView1.DataSource.Columns(0).ReadOnly = True

        DataGridView1.Columns.Item(0).HeaderText = StrConv(DataGridView1.Columns.Item(0).HeaderText, VbStrConv.TraditionalChinese, 2052)
        DataGridView1.Columns.Item(1).HeaderText = StrConv(DataGridView1.Columns.Item(1).HeaderText, VbStrConv.TraditionalChinese, 2052)
        DataGridView1.Columns.Item(2).HeaderText = StrConv(DataGridView1.Columns.Item(2).HeaderText, VbStrConv.TraditionalChinese, 2052)
        DataGridView2.Columns.Item(0).HeaderText = StrConv(DataGridView2.Columns.Item(0).HeaderText, VbStrConv.TraditionalChinese, 2052)
        DataGridView2.Columns.Item(1).HeaderText = StrConv(DataGridView2.Columns.Item(1).HeaderText, VbStrConv.TraditionalChinese, 2052)
        DataGridView2.Columns.Item(2).HeaderText = StrConv(DataGridView2.Columns.Item(2).HeaderText, VbStrConv.TraditionalChinese, 2052)

        ' The delete buttons take their text from the del resource rather than from StrConv;
        ' Button7 uses del2 instead.
        buttonColumn2.Text = My.Resources.del
        Label2.Text = StrConv(Label2.Text, VbStrConv.TraditionalChinese, 2052)
        DataGridView3.Columns.Item(0).HeaderText = StrConv(DataGridView3.Columns.Item(0).HeaderText, VbStrConv.TraditionalChinese, 2052)
        DataGridView3.Columns.Item(1).HeaderText = StrConv(DataGridView3.Columns.Item(1).HeaderText, VbStrConv.TraditionalChinese, 2052)
        DataGridView3.Columns.Item(2).HeaderText = StrConv(DataGridView3.Columns.Item(2).HeaderText, VbStrConv.TraditionalChinese, 2052)
        buttonColumn3.Text = My.Resources.del
        Label3.Text = StrConv(Label3.Text, VbStrConv.TraditionalChinese, 2052)
        DataGridView4.Columns.Item(0).HeaderText = StrConv(DataGridView4.Columns.Item(0).HeaderText, VbStrConv.TraditionalChinese, 2052)
        DataGridView4.Columns.Item(1).HeaderText = StrConv(DataGridView4.Columns.Item(1).HeaderText, VbStrConv.TraditionalChinese, 2052)
        DataGridView4.Columns.Item(2).HeaderText = StrConv(DataGridView4.Columns.Item(2).HeaderText, VbStrConv.TraditionalChinese, 2052)
        buttonColumn4.Text = My.Resources.del
        Label4.Text = StrConv(Label4.Text, VbStrConv.TraditionalChinese, 2052)
        DataGridView5.Columns.Item(0).HeaderText = StrConv(DataGridView5.Columns.Item(0).HeaderText, VbStrConv.TraditionalChinese, 2052)
        DataGridView5.Columns.Item(1).HeaderText = StrConv(DataGridView5.Columns.Item(1).HeaderText, VbStrConv.TraditionalChinese, 2052)

        buttonColumn5.Text = My.Resources.del
        Label5.Text = StrConv(Label5.Text, VbStrConv.TraditionalChinese, 2052)

        ' In the flag grid the combo column sits first, so the table's column 0 shows at grid
        ' column 1. That is why table column 0 is unlocked while grid column 1 is rewritten.
        DataGridView6.DataSource.Columns(0).ReadOnly = False
        For i As Integer = 0 To DataGridView6.RowCount - 1
            'works on constants
            DataGridView6.Item(1, i).Value = StrConv(CStr(DataGridView6.Item(1, i).Value), VbStrConv.TraditionalChinese, 2052)
        Next

        DataGridView6.DataSource.Columns(0).ReadOnly = True
        DataGridView6.Columns.Item(1).HeaderText = StrConv(DataGridView6.Columns.Item(1).HeaderText, VbStrConv.TraditionalChinese, 2052)
        DataGridView6.Columns.Item(2).HeaderText = StrConv(DataGridView6.Columns.Item(2).HeaderText, VbStrConv.TraditionalChinese, 2052)
        isTW = True
    End Sub

    ''' <summary>
    ''' Mirror of Button6_Click for Simplified Chinese. It uses the del2 resource for the delete
    ''' buttons and clears isTW so that messages use fileNotFound2.
    ''' </summary>
    Private Sub Button7_Click(sender As System.Object, e As System.EventArgs) Handles Button7.Click
        'SimplifiedChinese 簡體 (2052)
        Me.Text = StrConv(Me.Text, VbStrConv.SimplifiedChinese, 2052)
        Button1.Text = StrConv(Button1.Text, VbStrConv.SimplifiedChinese, 2052)
        Button2.Text = StrConv(Button2.Text, VbStrConv.SimplifiedChinese, 2052)
        Button3.Text = StrConv(Button3.Text, VbStrConv.SimplifiedChinese, 2052)
        Button4.Text = StrConv(Button4.Text, VbStrConv.SimplifiedChinese, 2052)
        Button5.Text = StrConv(Button5.Text, VbStrConv.SimplifiedChinese, 2052)
        If Not isFileSelected Then
            TextBox_File.Text = StrConv(TextBox_File.Text, VbStrConv.SimplifiedChinese, 2052)
        End If
        TabPage1.Text = StrConv(TabPage1.Text, VbStrConv.SimplifiedChinese, 2052)
        TabPage2.Text = StrConv(TabPage2.Text, VbStrConv.SimplifiedChinese, 2052)
        TabPage3.Text = StrConv(TabPage3.Text, VbStrConv.SimplifiedChinese, 2052)
        TabPage4.Text = StrConv(TabPage4.Text, VbStrConv.SimplifiedChinese, 2052)
        TabPage5.Text = StrConv(TabPage5.Text, VbStrConv.SimplifiedChinese, 2052)
        TabPage6.Text = StrConv(TabPage6.Text, VbStrConv.SimplifiedChinese, 2052)

        DataGridView1.DataSource.Columns(0).ReadOnly = False
        For i As Integer = 0 To DataGridView1.RowCount - 1
            'works on constants
            DataGridView1.Item(0, i).Value = StrConv(CStr(DataGridView1.Item(0, i).Value), VbStrConv.SimplifiedChinese, 2052)
        Next
        DataGridView1.DataSource.Columns(0).ReadOnly = True

        DataGridView1.Columns.Item(0).HeaderText = StrConv(DataGridView1.Columns.Item(0).HeaderText, VbStrConv.SimplifiedChinese, 2052)
        DataGridView1.Columns.Item(1).HeaderText = StrConv(DataGridView1.Columns.Item(1).HeaderText, VbStrConv.SimplifiedChinese, 2052)
        DataGridView1.Columns.Item(2).HeaderText = StrConv(DataGridView1.Columns.Item(2).HeaderText, VbStrConv.SimplifiedChinese, 2052)
        DataGridView2.Columns.Item(0).HeaderText = StrConv(DataGridView2.Columns.Item(0).HeaderText, VbStrConv.SimplifiedChinese, 2052)
        DataGridView2.Columns.Item(1).HeaderText = StrConv(DataGridView2.Columns.Item(1).HeaderText, VbStrConv.SimplifiedChinese, 2052)
        DataGridView2.Columns.Item(2).HeaderText = StrConv(DataGridView2.Columns.Item(2).HeaderText, VbStrConv.SimplifiedChinese, 2052)
        buttonColumn2.Text = My.Resources.del2
        Label2.Text = StrConv(Label2.Text, VbStrConv.SimplifiedChinese, 2052)
        DataGridView3.Columns.Item(0).HeaderText = StrConv(DataGridView3.Columns.Item(0).HeaderText, VbStrConv.SimplifiedChinese, 2052)
        DataGridView3.Columns.Item(1).HeaderText = StrConv(DataGridView3.Columns.Item(1).HeaderText, VbStrConv.SimplifiedChinese, 2052)
        DataGridView3.Columns.Item(2).HeaderText = StrConv(DataGridView3.Columns.Item(2).HeaderText, VbStrConv.SimplifiedChinese, 2052)
        buttonColumn3.Text = My.Resources.del2
        Label3.Text = StrConv(Label3.Text, VbStrConv.SimplifiedChinese, 2052)
        DataGridView4.Columns.Item(0).HeaderText = StrConv(DataGridView4.Columns.Item(0).HeaderText, VbStrConv.SimplifiedChinese, 2052)
        DataGridView4.Columns.Item(1).HeaderText = StrConv(DataGridView4.Columns.Item(1).HeaderText, VbStrConv.SimplifiedChinese, 2052)
        DataGridView4.Columns.Item(2).HeaderText = StrConv(DataGridView4.Columns.Item(2).HeaderText, VbStrConv.SimplifiedChinese, 2052)
        buttonColumn4.Text = My.Resources.del2
        Label4.Text = StrConv(Label4.Text, VbStrConv.SimplifiedChinese, 2052)
        DataGridView5.Columns.Item(0).HeaderText = StrConv(DataGridView5.Columns.Item(0).HeaderText, VbStrConv.SimplifiedChinese, 2052)
        DataGridView5.Columns.Item(1).HeaderText = StrConv(DataGridView5.Columns.Item(1).HeaderText, VbStrConv.SimplifiedChinese, 2052)
        buttonColumn5.Text = My.Resources.del2
        Label5.Text = StrConv(Label5.Text, VbStrConv.SimplifiedChinese, 2052)

        DataGridView6.DataSource.Columns(0).ReadOnly = False
        For i As Integer = 0 To DataGridView6.RowCount - 1
            'works on constants
            DataGridView6.Item(1, i).Value = StrConv(CStr(DataGridView6.Item(1, i).Value), VbStrConv.SimplifiedChinese, 2052)
        Next

        DataGridView6.DataSource.Columns(0).ReadOnly = True

        DataGridView6.Columns.Item(1).HeaderText = StrConv(DataGridView6.Columns.Item(1).HeaderText, VbStrConv.SimplifiedChinese, 2052)
        DataGridView6.Columns.Item(2).HeaderText = StrConv(DataGridView6.Columns.Item(2).HeaderText, VbStrConv.SimplifiedChinese, 2052)
        isTW = False
    End Sub

    ''' <summary>
    ''' Process.Start with a web address hands it to the shell, which opens it in the default
    ''' browser.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Process.Start("http://bbs.52miji.com/?fromuid=000000")
    End Sub

End Class
