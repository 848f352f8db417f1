Option Strict On
Option Explicit On 

Imports System.IO
Imports System.Drawing.Printing
Imports System.ComponentModel

Public Class frmViewLog

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Must hold a file path before Printing runs, because it is converted with CStr.
    ''' </summary>
    Public FileNameToPrint As Object

    Private printFont As Font
    Private streamToPrint As StreamReader

    ''' <summary>
    ''' Runs once per page. streamToPrint keeps its position between calls, so each page resumes
    ''' where the last one stopped. For example, a 900-unit margin height and an 18-unit font give
    ''' 50 lines per page.
    ''' </summary>
    Private Sub pd_PrintPage(ByVal sender As Object, ByVal ev As PrintPageEventArgs)
        ' The PrintPage event is raised for each page to be printed.
        Dim count As Single = 0
        Dim leftMargin As Single = ev.MarginBounds.Left
        Dim topMargin As Single = ev.MarginBounds.Top
        Dim line As String = Nothing
        Dim yPos As Single = 0


        ' Calculate the number of lines per page.
        count = CSng(Math.Floor(ev.MarginBounds.Height / printFont.GetHeight(ev.Graphics)))

        Dim i As Integer = 0
        While i < count
            line = streamToPrint.ReadLine()
            If line Is Nothing Then Exit While

            yPos = topMargin + i * printFont.GetHeight(ev.Graphics)

            ev.Graphics.DrawString(line, printFont, Brushes.Black, leftMargin, yPos, New StringFormat())

            i += 1
        End While


        ' If more lines exist, print another page.
        If streamToPrint.Peek() <> -1 Then
            ev.HasMorePages = True
        Else
            ev.HasMorePages = False
        End If
    End Sub
    Private Shared filePath As String
    Sub Printing()
        filePath = CStr(FileNameToPrint)
        Try
            streamToPrint = New StreamReader(filePath)
            Try
                ' Create font.

                printFont = New Font(rtfLogContents.Font.Name, rtfLogContents.Font.Size)
                ' Create document to be printed.
                Dim pd As New System.Drawing.Printing.PrintDocument

                ' show printdialog
                Dim PrintDlg As New PrintDialog()
                PrintDlg.Document = pd

                ' If valid values are clicked
                ' On the print dialog, do the printing.
                If PrintDlg.ShowDialog(Me) <> DialogResult.Cancel Then
                    ' Add PrintPage event to document
                    AddHandler pd.PrintPage, AddressOf pd_PrintPage
                    ' Actually print the document.
                    pd.Print()
                Else
                    pd = Nothing
                    PrintDlg = Nothing
                    Return
                End If
            Finally
                ' Runs after printing, on cancel and on error, so the file is closed in each case.
                streamToPrint.Close()
                streamToPrint = Nothing
            End Try
        Catch ex As Exception

            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub mnuFileExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileExit.Click
        Me.Close()
    End Sub

    Private Sub mnuFilePrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFilePrint.Click
        Printing()
    End Sub
End Class
