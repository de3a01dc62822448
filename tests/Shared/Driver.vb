Imports System.Reflection

''' <summary>
''' Test helper, run as a child process: starts the program named by DRIVE_PROGRAM through its
''' own entry point with this process's arguments, and acts for its user. Each message box is
''' closed after its text is printed; the steps in DRIVE_STEPS, separated by "|", are taken in
''' turn: a button's name clicks that button, once it can be clicked, in the newest window that
''' has it (a check box's name turns it over); "dump" prints every window's grid rows, check
''' boxes and text boxes; "wait:TEXT" waits until a control or a grid row's second cell shows
''' TEXT; "set:NAME=TEXT" types TEXT into a box; "files:NAMES" answers a file dialog with NAMES
''' and "folder:PATH" a folder dialog with PATH.
''' </summary>
Module Driver

    Private steps As Queue(Of String)

    <STAThread>
    Sub Main(args As String())
        Console.OutputEncoding = Text.Encoding.UTF8
        steps = New Queue(Of String)(Split(Environ("DRIVE_STEPS"), "|").Where(Function(s) s <> ""))
        Dim timer As New Timer With {.Interval = 200}
        AddHandler timer.Tick, AddressOf Act
        timer.Start()
        Assembly.LoadFrom(Environ("DRIVE_PROGRAM")).EntryPoint.Invoke(Nothing, New Object() {args})
    End Sub

    Private Function Descendants(parent As Control) As IEnumerable(Of Control)
        Return parent.Controls.Cast(Of Control)().SelectMany(Function(c) {c}.Concat(Descendants(c)))
    End Function

    Private Sub Act(sender As Object, e As EventArgs)
        Dim forms As Form() = Application.OpenForms.Cast(Of Form)().Reverse().ToArray()
        For Each form As Form In forms
            Dim text As FieldInfo = form.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
            If text IsNot Nothing Then
                Console.WriteLine("message: " & CStr(text.GetValue(form)))
                form.Close()
                Return
            End If
        Next
        If steps.Count = 0 Then Return
        Dim [step] As String = steps.Peek()
        Dim target As Form = forms.FirstOrDefault(Function(f) f.Visible)
        Dim click As Button = Nothing
        If [step] = "dump" Then
            For Each form As Form In forms
                Console.WriteLine("form: " & form.Name & " opacity " & form.Opacity & If(form.Visible, " visible", ""))
                For Each control As Control In Descendants(form)
                    If TypeOf control Is DataGridView Then
                        For Each row As DataGridViewRow In CType(control, DataGridView).Rows
                            Console.WriteLine("row: " & String.Join(";", row.Cells.Cast(Of DataGridViewCell)().Select(Function(c) CStr(c.Value))))
                        Next
                    ElseIf TypeOf control Is CheckBox Then
                        Console.WriteLine("check: " & control.Name & "=" & CType(control, CheckBox).Checked)
                    ElseIf TypeOf control Is TextBox Then
                        Console.WriteLine("text: " & control.Name & "=" & control.Text)
                    End If
                Next
            Next
        ElseIf [step].StartsWith("wait:") Then
            If Not forms.Where(Function(f) f.Visible).SelectMany(AddressOf Descendants).Any(Function(c) c.Text.Contains([step].Substring(5)) OrElse
                    (TypeOf c Is DataGridView AndAlso CType(c, DataGridView).Rows.Cast(Of DataGridViewRow)().Any(Function(r) CStr(r.Cells(1).Value).Contains([step].Substring(5))))) Then Return
        ElseIf [step].StartsWith("set:") Then
            Dim pair As String() = [step].Substring(4).Split({"="c}, 2)
            Dim box As Control = forms.SelectMany(Function(f) f.Controls.Find(pair(0), True)).FirstOrDefault()
            If box Is Nothing Then Return
            box.Text = pair(1)
        ElseIf [step].StartsWith("folder:") Then
            If target Is Nothing OrElse target.GetType().Name <> "DialogForm" Then Return
            CType(target.GetType().GetField("owner", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(target), FolderBrowserDialog).SelectedPath = [step].Substring(7)
            target.DialogResult = DialogResult.OK
        ElseIf [step].StartsWith("files:") Then
            If target Is Nothing OrElse target.GetType().Name <> "DialogForm" Then Return
            Descendants(target).OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = [step].Substring(6)
            click = Descendants(target).OfType(Of Button)().First(Function(b) b.Text.Contains("Open"))
        Else
            Dim control As Control = forms.Where(Function(f) f.Visible).Select(Function(f) f.Controls.Find([step], True).FirstOrDefault()).FirstOrDefault(Function(c) c IsNot Nothing)
            If control Is Nothing OrElse Not control.CanSelect Then Return
            If TypeOf control Is CheckBox Then CType(control, CheckBox).Checked = Not CType(control, CheckBox).Checked
            click = TryCast(control, Button)
        End If
        steps.Dequeue()
        ' Clicked from the message loop, not from this tick, so that a dialog it opens doesn't
        ' hold this timer up.
        If click IsNot Nothing Then click.BeginInvoke(New MethodInvoker(AddressOf click.PerformClick))
    End Sub

End Module
