' Saves the event grid to the tab-delimited UTF-8 file named in My.Settings.TextFileName and loads
' it back. Saving writes a line of column headers, then one line per row, always leaving column 4
' blank. Loading adds one grid row per line, including the header line, and colours holiday rows
' as it goes. Afterwards it removes row 0, which is the header row when the grid started empty.
Imports System.IO
Imports System.Text

Public Class cls_FileIO
    Inherits frm_Main

    Public Sub prc_DGV_2_File()
        Dim fName = My.Settings.TextFileName

        ' False overwrites any existing file rather than appending to it.
        Dim wrt As New StreamWriter(fName, False, Encoding.UTF8)

        Dim data As String = ""
        Dim myValue As String

        For i = 0 To frm_Main.dgv_Event.Columns.Count - 1
            If i = frm_Main.dgv_Event.Columns.Count - 1 Then
                data &= frm_Main.dgv_Event.Columns(i).HeaderText
            Else
                data &= frm_Main.dgv_Event.Columns(i).HeaderText & vbTab
            End If
        Next

        wrt.WriteLine(data)

        For myRow = 0 To frm_Main.dgv_Event.Rows.Count - 1
            data = ""

            For myColumn = 0 To frm_Main.dgv_Event.Columns.Count - 1
                myValue = frm_Main.dgv_Event(myColumn, myRow).Value
                Select Case myColumn
                    ' Column 4 is saved empty because prc_Update_DaysLeft recomputes it.
                    Case 4
                        data += vbTab

                    ' The last column gets no trailing tab, so every line has exactly one field
                    ' per column.
                    Case frm_Main.dgv_Event.Columns.Count - 1
                        data &= myValue

                    Case Else
                        data &= myValue & vbTab
                End Select
            Next

            wrt.WriteLine(data)
        Next

        wrt.Close()
        wrt.Dispose()
    End Sub

    Public Sub prc_File_2_DGV()
        Dim fName = My.Settings.TextFileName
        ' When the file is absent, loading does nothing and leaves the grid as it is.
        If System.IO.File.Exists(fName) = False Then
            Exit Sub
        End If

        Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(fName, Encoding.UTF8)
            MyReader.TextFieldType = FileIO.FieldType.Delimited
            MyReader.SetDelimiters(vbTab)

            Dim myLine As String() = Nothing

            Dim myRow As Integer = 0
            Dim myColumn As Integer = 0

            Try
                While MyReader.EndOfData = False
                    ' A row is added before each line is parsed, so each line fills the newest row
                    ' at index myRow.
                    frm_Main.dgv_Event.Rows.Add()

                    myLine = MyReader.ReadFields()
                    For Each myfield As String In myLine
                        If myfield = "" Then
                            frm_Main.dgv_Event(myColumn, myRow).Value = ""
                        Else
                            frm_Main.dgv_Event(myColumn, myRow).Value = myfield
                        End If

                        ' Colouring runs once column 2 is filled; column 1 is already set because
                        ' fields arrive left to right. A "祝日など" date starting with "*" is blue,
                        ' any other "祝日など" date is red, and all other rows are black.
                        If myColumn = 2 Then
                            If frm_Main.dgv_Event(1, myRow).Value = "祝日など" Then
                                If frm_Main.dgv_Event(2, myRow).Value.ToString.StartsWith("*") Then
                                    'Fix Day
                                    frm_Main.dgv_Event(1, myRow).Style.ForeColor = Color.Blue
                                    frm_Main.dgv_Event(2, myRow).Style.ForeColor = Color.Blue
                                Else
                                    frm_Main.dgv_Event(1, myRow).Style.ForeColor = Color.Red
                                    frm_Main.dgv_Event(2, myRow).Style.ForeColor = Color.Red
                                End If
                            Else
                                frm_Main.dgv_Event(1, myRow).Style.ForeColor = Color.Black
                                frm_Main.dgv_Event(2, myRow).Style.ForeColor = Color.Black
                            End If
                        End If
                        myColumn += 1

                    Next

                    myColumn = 0
                    myRow += 1
                End While

            Catch ex As Exception
                ' On a parse error, a message box is shown and rows already added stay in the
                ' grid.
                System.Windows.Forms.MessageBox.Show("例外発生" & vbCr & "[cls_FileIO] prc_File_2_DGV" & vbCr & ex.Message)
            End Try

            MyReader.Close()
        End Using

        ' Drops the first row, which holds the header line read from the file when the grid was
        ' empty at the start.
        frm_Main.dgv_Event.Rows.RemoveAt(0)
    End Sub

End Class
