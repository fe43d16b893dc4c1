Imports Microsoft.Office.Interop
Imports System.Windows.Forms

''' <summary>
''' A form that converts one Office file between the 2003-or-lower formats and the 2007/2010 formats
''' by driving Excel, Word or PowerPoint through COM interop. The handlers share state through
''' My.Settings.curSet and the text of txtPath and txtSavePath. They are meant to run in order: pick
''' a direction, pick an input file, pick a save path, then start.
''' </summary>
Public Class frmMainOfficeConverter

    ''' <summary>
    ''' CheckedChanged also fires on the button being unchecked, so the If limits the work to the
    ''' newly checked one. Both paths are cleared so that a file picked for the other direction is
    ''' not kept.
    ''' </summary>
    Private Sub rbtnHigh_Low_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtnHigh_Low.CheckedChanged
        If rbtnHigh_Low.Checked = True Then
            ' curSet is kept in application settings, and txtPath_Click reads it to decide which
            ' extensions the open dialog offers.
            My.Settings.curSet = "HightoLow"
            txtPath.Text = "Click Here to Select File..."
            txtSavePath.Text = "Click Here to Select Save Path..."
        End If
    End Sub

    ''' <summary>
    ''' Mirrors rbtnHigh_Low_CheckedChanged for the other direction and likewise resets both paths
    ''' to their placeholders.
    ''' </summary>
    Private Sub rbtnLow_High_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtnLow_High.CheckedChanged
        If rbtnLow_High.Checked = True Then
            My.Settings.curSet = "LowtoHigh"
            txtPath.Text = "Click Here to Select File..."
            txtSavePath.Text = "Click Here to Select Save Path..."
        End If
    End Sub

    Private Sub txtPath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPath.Click
        Dim ofd As OpenFileDialog = New OpenFileDialog
        ofd.InitialDirectory = 0
        ofd.RestoreDirectory = True
        ofd.ShowHelp = True
        ' If neither direction has been chosen yet, no filter is set and every file is shown.
        If My.Settings.curSet = "HightoLow" Then
            ' For example, with "HightoLow" set, only files ending in .xlsx, .docx or .pptx are
            ' listed, so the picked input is the newer format.
            ofd.Filter = "Office 2007/2010 File|*.xlsx;*.docx;*.pptx"
        ElseIf My.Settings.curSet = "LowtoHigh" Then
            ofd.Filter = "Office 2003 or Lower File|*.xls;*.doc;*.ppt"
        End If
        If ofd.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' The full path is stored as the text box's text, and the other handlers later read it
            ' back by its ending.
            txtPath.Text = ofd.FileName
        Else
            ' Cancelling puts the placeholder back, so btnStart_Click will refuse to run.
            MsgBox("No File Choosen", MsgBoxStyle.Exclamation, "Error!")
            txtPath.Text = "Click Here to Select File..."
            Exit Sub
        End If

    End Sub

    Private Sub txtSavePath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSavePath.Click
        Dim sfd As SaveFileDialog = New SaveFileDialog()
        sfd.InitialDirectory = 0
        sfd.RestoreDirectory = True
        sfd.ShowHelp = True
        ' The input's extension decides the filter, whatever the folders in its path are named.
        If txtPath.Text.EndsWith("xlsx") Then
            ' Each branch offers the opposite format of the input, so C:\data\report.xlsx gives an
            ' *.xls filter and report.xls gives *.xlsx.
            sfd.Filter = "Excel WorkBook|*.xls"
        ElseIf txtPath.Text.EndsWith("xls") Then
            sfd.Filter = "Excel WorkBook|*.xlsx"
        ElseIf txtPath.Text.EndsWith("docx") Then
            sfd.Filter = "Word Document|*.doc"
        ElseIf txtPath.Text.EndsWith("doc") Then
            sfd.Filter = "Word Document|*.docx"
        ElseIf txtPath.Text.EndsWith("pptx") Then
            sfd.Filter = "PowerPoint Presentation|*.ppt"
        ElseIf txtPath.Text.EndsWith("ppt") Then
            sfd.Filter = "PowerPoint Presentation|*.pptx"
        ElseIf txtPath.Text = "Click Here to Select File..." Then
            MsgBox("Please Choose Input File First...", MsgBoxStyle.Exclamation, "ERROR")
            Exit Sub
        End If
        ' If txtPath holds neither the placeholder nor a known extension, no filter has been set
        ' and the dialog opens unfiltered.
        If sfd.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' The chosen name becomes the SaveAs target in btnStart_Click.
            txtSavePath.Text = sfd.FileName
        Else
            MsgBox("No File Saved", MsgBoxStyle.Exclamation, "Error!")
            txtSavePath.Text = "Click Here to Select Save Path..."
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Dispatches on the ending of the input path. Each branch starts its own Office instance,
    ''' opens the input, saves it under the chosen name in the target format, closes it and quits
    ''' that instance.
    ''' </summary>
    Private Sub btnStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStart.Click

        ' The placeholder texts mark "nothing chosen", so they must match the texts set in the
        ' designer and in the handlers character for character.
        If txtPath.Text = "Click Here to Select File..." Or txtSavePath.Text = "Click Here to Select Save Path..." Then
            ' Or evaluates both sides, so either path still showing its placeholder stops the
            ' conversion here.
            MsgBox("Please Fill in Proper Information & then Continue", MsgBoxStyle.Exclamation, "ERROR!!")
            Exit Sub
        ElseIf txtPath.Text.EndsWith("xlsx") Then
            ' An input like book.xlsx is saved with xlExcel8, the Excel 97-2003 .xls workbook
            ' format.
            Dim objApplication As Excel.Application = New Excel.Application()
            objApplication.Workbooks.Open(txtPath.Text)
            ' SaveAs goes through ActiveWorkbook, which relies on the workbook just opened being
            ' the active one in this new instance.
            objApplication.ActiveWorkbook.SaveAs(txtSavePath.Text, Excel.XlFileFormat.xlExcel8)
            ' Closing every workbook before Quit means the saved copy is released before Excel
            ' exits.
            objApplication.Workbooks.Close()
            objApplication.Quit()
            MsgBox("File Successfully Converted..", MsgBoxStyle.MsgBoxRight, "PROCESS SUCCESSFUL")
        ElseIf txtPath.Text.EndsWith("xls") Then
            Dim objApplication As Excel.Application = New Excel.Application()
            objApplication.Workbooks.Open(txtPath.Text)
            ' xlOpenXMLWorkbook is the .xlsx format, the reverse of the branch above.
            objApplication.ActiveWorkbook.SaveAs(txtSavePath.Text, Excel.XlFileFormat.xlOpenXMLWorkbook)
            objApplication.Workbooks.Close()
            objApplication.Quit()
            MsgBox("File Successfully Converted..", MsgBoxStyle.MsgBoxRight, "PROCESS SUCCESSFUL")
        ElseIf txtPath.Text.EndsWith("docx") Then
            Dim wordApp As Word.Application = New Word.Application()
            Try
                wordApp.Documents.Open(txtPath.Text)
                ' wdFormatDocument is Word's 97-2003 .doc format, so book.docx is written as a
                ' binary document.
                wordApp.ActiveDocument.SaveAs(txtSavePath.Text, Word.WdSaveFormat.wdFormatDocument)
                wordApp.Documents.Close()
                wordApp.Quit()
                MsgBox("File Successfully Converted..", MsgBoxStyle.MsgBoxRight, "PROCESS SUCCESSFUL")
            Catch ex As Exception
                MsgBox(ex.Message)
                ' Quit here ends the Word instance started above, which the error would otherwise
                ' leave running.
                wordApp.Quit()
            End Try

        ElseIf txtPath.Text.EndsWith("doc") Then
            Dim wordApp As Word.Application = New Word.Application()
            Try
                wordApp.Documents.Open(txtPath.Text)
                ' No format argument is passed, so the output format is left to Word rather than
                ' set here, unlike the .docx branch.
                wordApp.ActiveDocument.SaveAs(txtSavePath.Text)
                wordApp.Documents.Close()
                wordApp.Quit()
                MsgBox("File Successfully Converted..", MsgBoxStyle.MsgBoxRight, "PROCESS SUCCESSFUL")
            Catch ex As Exception
                MsgBox(ex.Message)
                wordApp.Quit()
            End Try
        ElseIf txtPath.Text.EndsWith("pptx") Then
            Dim pptApp As PowerPoint.Application = New PowerPoint.Application()
            Try
                ' msoFalse is the ReadOnly argument, so the presentation opens writable.
                pptApp.Presentations.Open(txtPath.Text, Microsoft.Office.Core.MsoTriState.msoFalse)
                ' ppSaveAsPresentation writes the binary .ppt presentation format.
                pptApp.ActivePresentation.SaveAs(txtSavePath.Text, PowerPoint.PpSaveAsFileType.ppSaveAsPresentation)
                ' The presentation is closed before Quit so that the instance holds no open file
                ' when it exits.
                pptApp.ActivePresentation.Close()
                pptApp.Quit()
                MsgBox("File Successfully Converted..", MsgBoxStyle.MsgBoxRight, "PROCESS SUCCESSFUL")
            Catch ex As Exception
                MsgBox(ex.Message)
                pptApp.Quit()
            End Try
        ElseIf txtPath.Text.EndsWith("ppt") Then
            Dim pptApp As PowerPoint.Application = New PowerPoint.Application()
            Try
                pptApp.Presentations.Open(txtPath.Text, Microsoft.Office.Core.MsoTriState.msoFalse)
                ' ppSaveAsDefault leaves the output format to the running PowerPoint's default.
                pptApp.ActivePresentation.SaveAs(txtSavePath.Text, PowerPoint.PpSaveAsFileType.ppSaveAsDefault)
                pptApp.ActivePresentation.Close()
                pptApp.Quit()
                MsgBox("File Successfully Converted..", MsgBoxStyle.MsgBoxRight, "PROCESS SUCCESSFUL")
            Catch ex As Exception
                MsgBox(ex.Message)
                pptApp.Quit()
            End Try
        End If
    End Sub
End Class
