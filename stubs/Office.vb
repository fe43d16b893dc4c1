' Stand-in for Microsoft Office (Excel, Word, PowerPoint), the host program that does the conversion and
' that these machines lack, with no COM to reach it by. Only the members that frmMainOfficeConverter calls:
' Open reads the file at the path given and fails when there is none; SaveAs writes what was opened at the
' path given; Close and Quit let go of it. The format conversion itself, to the file format that SaveAs
' names, is Office's own work and is not rebuilt.

Namespace Microsoft.Office.Core
    Public Enum MsoTriState
        msoFalse = 0
    End Enum
End Namespace

Namespace Microsoft.Office.Interop
    ''' <summary>
    ''' The workbooks, documents or presentations that one program has open, as the bytes read; the last
    ''' opened is the active one.
    ''' </summary>
    Public Class OpenFiles
        Private ReadOnly files As New System.Collections.Generic.List(Of Byte())

        Public Sub Open(ByVal FileName As String, Optional ByVal [ReadOnly] As Core.MsoTriState = Core.MsoTriState.msoFalse)
            files.Add(System.IO.File.ReadAllBytes(FileName))
        End Sub

        Friend Sub SaveActive(ByVal fileName As String)
            System.IO.File.WriteAllBytes(fileName, files(files.Count - 1))
        End Sub

        Friend Sub CloseActive()
            files.RemoveAt(files.Count - 1)
        End Sub

        Public Sub Close()
            files.Clear()
        End Sub
    End Class

    ''' <summary>The active workbook, document or presentation of a program.</summary>
    Public Class ActiveFile
        Private ReadOnly owner As OpenFiles

        Friend Sub New(ByVal owner As OpenFiles)
            Me.owner = owner
        End Sub

        Public Sub SaveAs(ByVal FileName As String, Optional ByVal FileFormat As Object = Nothing)
            owner.SaveActive(FileName)
        End Sub

        Public Sub Close()
            owner.CloseActive()
        End Sub
    End Class
End Namespace

Namespace Microsoft.Office.Interop.Excel
    Public Enum XlFileFormat
        xlOpenXMLWorkbook = 51
        xlExcel8 = 56
    End Enum

    Public Class Application
        Public ReadOnly Workbooks As New OpenFiles

        Public ReadOnly Property ActiveWorkbook() As ActiveFile
            Get
                Return New ActiveFile(Workbooks)
            End Get
        End Property

        Public Sub Quit()
            Workbooks.Close()
        End Sub
    End Class
End Namespace

Namespace Microsoft.Office.Interop.Word
    Public Enum WdSaveFormat
        wdFormatDocument = 0
    End Enum

    Public Class Application
        Public ReadOnly Documents As New OpenFiles

        Public ReadOnly Property ActiveDocument() As ActiveFile
            Get
                Return New ActiveFile(Documents)
            End Get
        End Property

        Public Sub Quit()
            Documents.Close()
        End Sub
    End Class
End Namespace

Namespace Microsoft.Office.Interop.PowerPoint
    Public Enum PpSaveAsFileType
        ppSaveAsPresentation = 1
        ppSaveAsDefault = 11
    End Enum

    Public Class Application
        Public ReadOnly Presentations As New OpenFiles

        Public ReadOnly Property ActivePresentation() As ActiveFile
            Get
                Return New ActiveFile(Presentations)
            End Get
        End Property

        Public Sub Quit()
            Presentations.Close()
        End Sub
    End Class
End Namespace
