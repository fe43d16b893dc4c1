''' <summary>
''' Tests the converter form by driving its controls as a user would. Each test gets its own form,
''' shown in the constructor, and its own temporary folder, which Dispose deletes. Clicks run inside
''' Answering, whose timer replies to every message box, file dialog or other window the click opens
''' and records what each one showed, so the tests can assert on that list. NewFile writes small
''' text files whose content names the file, so a converted output can be compared with its input.
''' </summary>
Public Class frmMainOfficeConverterTests
    Implements IDisposable

    ''' <summary>
    ''' The texts the two path fields hold while empty; the tests expect them back after a cancel or
    ''' a change of direction.
    ''' </summary>
    Private Const FilePlaceholder As String = "Click Here to Select File..."
    Private Const SavePlaceholder As String = "Click Here to Select Save Path..."
    Private ReadOnly form As New frmMainOfficeConverter
    ''' <summary>
    ''' A new GUID per test instance keeps each test's files apart; the "N" format writes it without
    ''' hyphens.
    ''' </summary>
    Private ReadOnly dir As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))

    Public Sub New()
        Directory.CreateDirectory(dir)
        form.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        form.Dispose()
        ' Deletes recursively, so the inputs and any saved outputs go with the folder.
        Directory.Delete(dir, True)
    End Sub

    ''' <summary>
    ''' Runs the action while answering each window it opens as a user would: a message box with OK, a
    ''' file dialog with the next of the file names given ("Cancel" cancels it), any other window by closing
    ''' it. Returns what each showed: a message box its caption and text, a file dialog its filter's name,
    ''' another window its title.
    ''' </summary>
    Private Function Answering(ByVal action As Action, ByVal ParamArray fileNames() As String) As List(Of String)
        Dim shown As New List(Of String)
        ' A window that is still visible on a later tick is skipped, because Add returns False, so
        ' each window is answered only once.
        Dim answered As New HashSet(Of Form)
        Dim answers As New Queue(Of String)(fileNames)
        ' A Windows Forms timer ticks on the UI thread, so it fires while a modal dialog opened by
        ' the action runs its message loop.
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick,
            Sub()
                For Each window In Application.OpenForms.Cast(Of Form)().Where(Function(f) f IsNot form AndAlso f.Visible).ToArray()
                    If Not answered.Add(window) Then Continue For
                    ' A window with a private field named msgbox_text is treated as a message box.
                    Dim message = window.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic)
                    Dim combos = window.Controls.OfType(Of ComboBox)().ToArray()
                    If message IsNot Nothing Then
                        shown.Add(window.Text & ": " & CStr(message.GetValue(window)))
                        window.AcceptButton.PerformClick()
                    ElseIf combos.Any() Then
                        ' The first combo box holds the filter's name and the second holds the
                        ' file name.
                        shown.Add(combos(0).Text)
                        ' Dequeue throws once the given names run out, so a test must pass one
                        ' name for each dialog it expects.
                        combos(1).Text = answers.Dequeue()
                        If combos(1).Text = "Cancel" Then window.CancelButton.PerformClick() Else window.AcceptButton.PerformClick()
                    Else
                        shown.Add(window.Text)
                        window.Close()
                    End If
                Next
            End Sub
        timer.Start()
        action()
        timer.Stop()
        timer.Dispose()
        Return shown
    End Function

    Private Function Click(ByVal control As Control, ByVal ParamArray fileNames() As String) As List(Of String)
        ' OnClick is protected and is invoked through reflection, so text boxes, which have no
        ' PerformClick, can be clicked too.
        Return Answering(Sub() GetType(Control).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(control, {EventArgs.Empty}), fileNames)
    End Function

    Private Function NewFile(ByVal name As String) As String
        Dim fileName = Path.Combine(dir, name)
        File.WriteAllText(fileName, "content of " & name)
        Return fileName
    End Function

    <Fact>
    Public Sub TheProgramStartsOnTheConverterWindow()
        ' Runs the program's Main; its window is neither a message box nor a dialog, so only its
        ' title is recorded before it is closed.
        Dim shown = Answering(Sub() GetType(frmMainOfficeConverter).Assembly.EntryPoint.Invoke(Nothing, Nothing))
        Assert.Equal({"OFFICE -> VER. Converter"}, shown)
    End Sub

    <Fact>
    Public Sub ChoosingADirectionClearsBothFieldsAndFiltersTheOpenDialog()
        form.txtPath.Text = NewFile("in.xls")
        form.txtSavePath.Text = Path.Combine(dir, "out.xlsx")
        form.rbtnLow_High.PerformClick()
        Assert.Equal({FilePlaceholder, SavePlaceholder}, {form.txtPath.Text, form.txtSavePath.Text})
        Assert.Equal("Office 2003 or Lower File", Click(form.txtPath, "Cancel")(0))

        form.txtSavePath.Text = Path.Combine(dir, "out.xls")
        form.rbtnHigh_Low.PerformClick()
        Assert.Equal({FilePlaceholder, SavePlaceholder}, {form.txtPath.Text, form.txtSavePath.Text})
        Assert.Equal("Office 2007/2010 File", Click(form.txtPath, "Cancel")(0))
    End Sub

    <Fact>
    Public Sub PickingTheFileToConvertFillsTheFieldAndCancellingPutsThePlaceholderBack()
        Dim fileName = NewFile("in.docx")
        ' A count of 1 means that only the dialog appeared and no error box followed.
        Assert.Equal(1, Click(form.txtPath, fileName).Count)
        Assert.Equal(fileName, form.txtPath.Text)

        ' Index 0 holds the dialog's filter, so the error box is at index 1.
        Assert.Equal("Error!: No File Choosen", Click(form.txtPath, "Cancel")(1))
        Assert.Equal(FilePlaceholder, form.txtPath.Text)
    End Sub

    <Fact>
    Public Sub TheSaveDialogFollowsTheInputTypeAndRefusesWithoutInput()
        ' Without an input file no dialog opens, only the error box.
        Assert.Equal({"ERROR: Please Choose Input File First..."}, Click(form.txtSavePath))
        Assert.Equal(SavePlaceholder, form.txtSavePath.Text)

        ' A name typed without an extension takes the one of the dialog's filter. Only the input's
        ' extension counts, not a folder named "docs".
        For Each conversion In {"xlsx xls", "xls xlsx", "docx doc", "doc docx", "pptx ppt", "ppt pptx"}
            Dim types = conversion.Split(" "c)
            ' The "docs" folder never exists; only the input's extension matters here. For
            ' example, "in.xlsx" with the answer "out" should give "out.xls".
            form.txtPath.Text = Path.Combine(dir, "docs", "in." & types(0))
            Click(form.txtSavePath, Path.Combine(dir, "out"))
            Assert.Equal(Path.Combine(dir, "out." & types(1)), form.txtSavePath.Text)
        Next
    End Sub

    <Fact>
    Public Sub ConvertingHasEachProgramSaveWhatItOpened()
        For Each name In {"in.xlsx", "in.doc", "in.pptx"}
            form.txtPath.Text = NewFile(name)
            form.txtSavePath.Text = Path.Combine(dir, "saved " & name)
            ' Open reads the input's bytes and SaveAs writes them unchanged, so the saved file
            ' must hold the input's text.
            Assert.Equal({"PROCESS SUCCESSFUL: File Successfully Converted.."}, Click(form.btnStart))
            Assert.Equal("content of " & name, File.ReadAllText(form.txtSavePath.Text))
        Next
    End Sub

    <Fact>
    Public Sub StartRefusesWhileAFieldHoldsItsPlaceholder()
        Const refusal As String = "ERROR!!: Please Fill in Proper Information & then Continue"
        Assert.Equal({refusal}, Click(form.btnStart))

        form.txtPath.Text = NewFile("in.docx")
        ' Cancelling leaves the placeholder in the save field, so Start must still refuse.
        Assert.Equal({"Word Document", "Error!: No File Saved"}, Click(form.txtSavePath, "Cancel"))
        Assert.Equal({refusal}, Click(form.btnStart))
        Assert.False(File.Exists(form.txtSavePath.Text))
    End Sub

    <Fact>
    Public Sub AWordOrPowerPointFileGoneByTheClickShowsTheErrorAndWritesNothing()
        For Each name In {"gone.docx", "gone.ppt"}
            form.txtPath.Text = Path.Combine(dir, name)
            form.txtSavePath.Text = Path.Combine(dir, "saved")
            ' These inputs are never written, so Open fails; Single checks that exactly one
            ' window, naming the file, appears.
            Assert.Contains(name, Assert.Single(Click(form.btnStart)))
            Assert.False(File.Exists(form.txtSavePath.Text))
        Next
    End Sub
End Class
