' Stand-in for Microsoft Office (Excel, Word, PowerPoint), the host program that does the conversion and
' that these machines lack, with no COM to reach it by. Only the members that frmMainOfficeConverter calls:
' Open reads the file at the path given and fails when there is none; SaveAs and SaveWorkspace write what
' was opened at the path given; Close and Quit let go of it. The format conversion itself is Office's own
' work and is not rebuilt.

Namespace Microsoft.Office.Core
    Public Enum MsoTriState
        msoFalse = 0
    End Enum
End Namespace

Namespace Microsoft.Office.Interop
    ''' <summary>The files that one program has open, as the bytes read; the last opened is the active one.</summary>
    Public MustInherit Class OpenFiles
        Private ReadOnly files As New System.Collections.Generic.List(Of Byte())

        Protected Sub Read(ByVal fileName As String)
            files.Add(System.IO.File.ReadAllBytes(fileName))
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
End Namespace

Namespace Microsoft.Office.Interop.Excel
    Public Class Application
        Public ReadOnly Workbooks As New Workbooks

        Public Sub SaveWorkspace(ByVal Filename As String)
            Workbooks.SaveActive(Filename)
        End Sub

        Public Sub Quit()
            Workbooks.Close()
        End Sub
    End Class

    Public Class Workbooks
        Inherits OpenFiles

        Public Sub Open(ByVal Filename As String)
            Read(Filename)
        End Sub
    End Class
End Namespace

Namespace Microsoft.Office.Interop.Word
    Public Class Application
        Public ReadOnly Documents As New Documents

        Public ReadOnly Property ActiveDocument() As Document
            Get
                Return New Document(Documents)
            End Get
        End Property

        Public Sub Quit()
            Documents.Close()
        End Sub
    End Class

    Public Class Documents
        Inherits OpenFiles

        Public Sub Open(ByVal FileName As String)
            Read(FileName)
        End Sub
    End Class

    Public Class Document
        Private ReadOnly owner As Documents

        Friend Sub New(ByVal owner As Documents)
            Me.owner = owner
        End Sub

        Public Sub SaveAs(ByVal FileName As String)
            owner.SaveActive(FileName)
        End Sub
    End Class
End Namespace

Namespace Microsoft.Office.Interop.PowerPoint
    Public Enum PpSaveAsFileType
        ppSaveAsDefault = 11
    End Enum

    Public Class Application
        Public ReadOnly Presentations As New Presentations

        Public ReadOnly Property ActivePresentation() As Presentation
            Get
                Return New Presentation(Presentations)
            End Get
        End Property

        Public Sub Quit()
            Presentations.Close()
        End Sub
    End Class

    Public Class Presentations
        Inherits OpenFiles

        Public Sub Open(ByVal FileName As String, ByVal [ReadOnly] As Core.MsoTriState)
            Read(FileName)
        End Sub
    End Class

    Public Class Presentation
        Private ReadOnly owner As Presentations

        Friend Sub New(ByVal owner As Presentations)
            Me.owner = owner
        End Sub

        Public Sub SaveAs(ByVal FileName As String, ByVal FileFormat As PpSaveAsFileType)
            owner.SaveActive(FileName)
        End Sub

        Public Sub Close()
            owner.CloseActive()
        End Sub
    End Class
End Namespace
