' Stand-in for Microsoft.Office.Interop.Excel: there is no Excel and no COM here. It holds only the
' members that the plug-in's export calls and does their work on the .xlsx through ClosedXML. Excel
' leaves the workbook open for the user, unsaved; here each change is written through to the file.
Imports ClosedXML.Excel

Namespace Microsoft.Office.Interop.Excel
    Public Enum XlWindowState
        xlMaximized = -4137
        xlMinimized = -4140
        xlNormal = -4143
    End Enum

    Public Class Application
        Public ReadOnly Property Workbooks As New Workbooks
        ' No window here: these change nothing that can be read back.
        Public WriteOnly Property DisplayAlerts As Boolean
            Set(value As Boolean)
            End Set
        End Property
        Public WriteOnly Property Visible As Boolean
            Set(value As Boolean)
            End Set
        End Property
        Public WriteOnly Property WindowState As XlWindowState
            Set(value As XlWindowState)
            End Set
        End Property
    End Class

    Public Class Workbooks
        Public Function Open(Filename As String) As Workbook
            Return New Workbook(New XLWorkbook(Filename))
        End Function
    End Class

    Public Class Workbook
        Friend ReadOnly Book As XLWorkbook
        Friend Sub New(book As XLWorkbook)
            Me.Book = book
        End Sub
        ''' <summary>Fails for a missing sheet, as Excel does.</summary>
        Public ReadOnly Property Sheets(Index As Object) As Worksheet
            Get
                Return New Worksheet(Me, Book.Worksheet(CStr(Index)))
            End Get
        End Property
    End Class

    Public Class Worksheet
        Private ReadOnly Parent As Workbook
        Private ReadOnly Sheet As IXLWorksheet
        Friend Sub New(parent As Workbook, sheet As IXLWorksheet)
            Me.Parent = parent
            Me.Sheet = sheet
        End Sub
        Public ReadOnly Property Range(Cell1 As Object) As Range
            Get
                Return New Range(Parent, Sheet.Range(CStr(Cell1)))
            End Get
        End Property
        Public Sub [Select]()
        End Sub
        Public Sub Activate()
        End Sub
    End Class

    Public Class Range
        Private ReadOnly Parent As Workbook
        Friend ReadOnly Cells As IXLRange
        Friend Sub New(parent As Workbook, cells As IXLRange)
            Me.Parent = parent
            Me.Cells = cells
        End Sub
        Public WriteOnly Property Value As Object
            Set(value As Object)
                Cells.Value = XLCellValue.FromObject(value)
                Save()
            End Set
        End Property
        Friend Sub Save()
            Parent.Book.Save()
        End Sub
        Public ReadOnly Property Interior As Interior
            Get
                Return New Interior(Me)
            End Get
        End Property
    End Class

    Public Class Interior
        Private ReadOnly Owner As Range
        Friend Sub New(owner As Range)
            Me.Owner = owner
        End Sub
        ''' <summary>The fill, from a numeric OLE colour (0x00BBGGRR), as Excel takes it.</summary>
        Public WriteOnly Property Color As Object
            Set(value As Object)
                Owner.Cells.Style.Fill.BackgroundColor = XLColor.FromColor(System.Drawing.ColorTranslator.FromOle(CInt(value)))
                Owner.Save()
            End Set
        End Property
    End Class
End Namespace
