' Scans a chosen folder tree on a BackgroundWorker and writes a listing of its folders and files
' to an HTML or CSV report in a FoFiPrint folder under My Documents, then offers to open it. Print
' resets the shared fields and starts the worker. DoWork first calls BuildFolderList, which fills
' maryFolderList depth first, then ReadFilesWriteOutput, which gathers each folder's files through
' BuildFileList and writes the rows. Both phases bump counters and call ReportProgress, and
' ProgressChanged reads those counters on the UI thread to drive three bars and labels. Cancelling
' is a shared flag polled between items, and chkExcel decides both the output file name and the
' markup of every piece written.
Imports System.IO
Imports System.Text
Imports System.ComponentModel

Public Class FoFiPrint

    ''' <summary>
    ''' Set in DoWork from the event sender so the scan methods can call ReportProgress on the
    ''' worker that is running them.
    ''' </summary>
    Private WorkerProcess01 As BackgroundWorker

    ''' <summary>
    ''' Mirrors chkSubFolders; when False, BuildFolderList adds only the start folder's direct
    ''' children and does not recurse.
    ''' </summary>
    Private bolSubFolders As Boolean = True
    ''' <summary>
    ''' Polled by the worker after each folder and file. Abort sets it, and only Print clears it,
    ''' which cannot happen until the worker has completed.
    ''' </summary>
    Private bolCancelProcess As Boolean = False
    ''' <summary>
    ''' Result of the license check made at load. False turns on the folder and file caps and the
    ''' evaluation note in the report.
    ''' </summary>
    Private bolProductKey As Boolean = False
    Private mstrStartFolder As String
    Private mstrCurrentFolder As String
    ''' <summary>
    ''' Folder paths in depth-first order, each parent before its subfolders; the start folder is
    ''' inserted at index 0 only when the report is written.
    ''' </summary>
    Private maryFolderList As New ArrayList
    ''' <summary>
    ''' Holds the files of one folder at a time; ReadFilesWriteOutput clears it after listing each
    ''' non-empty folder.
    ''' </summary>
    Private maryFileList As New ArrayList
    ''' <summary>
    ''' These three counters only grow during a run, and ProgressChanged uses them both as label
    ''' values and as bar maxima.
    ''' </summary>
    Private mlngFolderCount As Long = 0
    Private mlngFileCount As Long = 0
    Private mlngReportLineCount As Long = 0
    Private lngProgressBar01Max As Long = 0
    Private lngProgressBar02Max As Long = 0
    Private lngProgressBar03Max As Long = 0
    ''' <summary>
    ''' Accumulated rows naming folders whose subfolders could not be read, already formatted as CSV
    ''' or HTML according to chkExcel at scan time; emptied at the start of DoWork.
    ''' </summary>
    Private strErrorMessage As String
    ''' <summary>
    ''' File name only, since the report always goes into the FoFiPrint folder under My Documents;
    ''' SetOutPutType sets it.
    ''' </summary>
    Private mstrOutputFile As String
    ''' <summary>
    ''' Set at load: 01 is the text size of the report rows, and 02 sizes the spacer row written
    ''' after each folder's file list.
    ''' </summary>
    Private mstrFontSize01 As String
    Private mstrFontSize02 As String

    ''' <summary>
    ''' The report is written into this folder, so when it cannot be created the form closes instead
    ''' of every run failing later when the FileStream is opened.
    ''' </summary>
    Private Sub CreateCacheFolder()

        Try
            If Not Directory.Exists(System.Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\FoFiPrint") Then
                Directory.CreateDirectory(System.Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\FoFiPrint")
            End If
        Catch ex As Exception
            MsgBox("Sorry, FoFiPrint was unable to create a working folder.  The program will now exit.", vbInformation, Nothing)
            Me.Close()
        End Try

    End Sub

    Private Sub CheckProductKey()

        Dim clsKey As New clsLicenseVer01

        ' Only the Boolean result is kept; every later limit and message reads bolProductKey.
        bolProductKey = clsKey.CheckProductKey()

        clsKey = Nothing

    End Sub

    ''' <summary>
    ''' Appends the matching files of one folder, not of its subfolders, to maryFileList.
    ''' mlngFileCount keeps growing across folders, so the file label reflects the whole run.
    ''' </summary>
    Private Sub BuildFileList(ByVal strFileFolder As String, ByVal strFileTypeFilter As String)

        Dim strFile As String

        Try

            ' If GetFiles throws, this folder adds nothing and the caller writes it as an Empty
            ' Folder; no entry goes into strErrorMessage.
            For Each strFile In Directory.GetFiles(strFileFolder, strFileTypeFilter)
                ' Without a key, stops once fifty names are held. The list is cleared per folder,
                ' so the cap applies per folder: a folder of 80 files lists its first 50 in the
                ' order GetFiles returns them.
                If bolProductKey = False Then
                    If maryFileList.Count >= 50 Then
                        Exit Sub
                    End If
                End If
                maryFileList.Add(strFile)
                System.Threading.Thread.Sleep(5)
                ' The name was already added before this check, so a cancelled scan may hold one
                ' file that was never counted.
                If bolCancelProcess = True Then
                    Exit Sub
                End If
                mlngFileCount += 1
                WorkerProcess01.ReportProgress(mlngFileCount)
            Next
        Catch ex As Exception
            ' Access to some folders on your computer is restricted by normal OS security.
            ' There's nothing we can do to bypass this other than running the program as
            ' an administrator which is not advisable in our opinion. Therefore we are 
            ' just silently catching and ignoring these errors. 
        End Try

    End Sub

    ''' <summary>
    ''' Returns an empty string for CSV output, otherwise the closing body and html markup.
    ''' </summary>
    Public Function GetHTMLPageFooter() As String

        Dim sbReport As New StringBuilder

        If chkExcel.Checked = True Then
        Else
            sbReport.Append("</body>")
            sbReport.Append("</html>")
        End If

        Return sbReport.ToString

    End Function

    ''' <summary>
    ''' Returns an empty string for CSV output, otherwise the doctype and opening markup. It is
    ''' written at the start of the file, and GetHTMLPageFooter after the closing table.
    ''' </summary>
    Public Function GetHTMLPageHeader() As String

        Dim sbReport As New StringBuilder

        If chkExcel.Checked = True Then
        Else
            sbReport.Append("<!DOCTYPE HTML PUBLIC '-//W3C//DTD HTML 4.0 Transitional//EN'>")
            sbReport.Append("<html>")
            sbReport.Append("<head><title>FoFiPrint</title>")
        End If

        Return sbReport.ToString

    End Function

    ''' <summary>
    ''' Both forms stamp the current local time. The CSV form pads each of its three lines with
    ''' three commas, so every line has the same four columns as the file rows.
    ''' </summary>
    Public Function GetReportHeader() As String

        Dim sbReport As New StringBuilder

        If chkExcel.Checked = True Then
            sbReport.Append("Report Created by FoFiPrint - www.vendor.example,,," & vbNewLine)
            sbReport.Append(DateTime.Now.ToString("dddd - MMMM dd yyyy - HH:mm") & ",,," & vbNewLine)
            sbReport.Append(",,," & vbNewLine)
        Else
            sbReport.Append("<table align='center' border='0' style='width:600px; background-color:#FFFFFF;'>")
            sbReport.Append("<tr>")
            sbReport.Append("<td style='width:400px; text-size:11px'><b>Report Created by FoFiPrint</b></td>")
            sbReport.Append("<td align='right' valign='bottom' style='width:200px; text-size:11px'>&nbsp;</td></tr>")
            sbReport.Append("<tr>")
            sbReport.Append("<td style='width:400px; text-size:11px'><b>" & DateTime.Now.ToString("dddd, MMMM dd, yyyy, HH:mm") & "</b></td>")
            sbReport.Append("<td align='right' valign='bottom' style='width:200px; text-size:11px'>")
            sbReport.Append("<a href='http://www.vendor.example' target='_blank'>www.vendor.example</a></td></tr>")
            sbReport.Append("</table>")
        End If

        Return sbReport.ToString

    End Function

    Private Sub ReadFilesWriteOutput()

        ' FileMode.Create overwrites the previous report. Any exception raised while opening or
        ' writing escapes DoWork and arrives as e.Error in RunWorkerCompleted.
        Dim fs As New FileStream(System.Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\FoFiPrint\" & mstrOutputFile, FileMode.Create, FileAccess.Write)
        Dim sw As New StreamWriter(fs)

        Dim lngSize, lngCount01, lngCount02 As Long
        Dim strCreationTime As String
        Dim strTmpStr As String
        Dim strFileName As String
        Dim fi As FileInfo
        Dim strFileBgColor As String

        ' BuildFolderList only adds subfolders, so the start folder is put first and counted here.
        maryFolderList.Insert(0, mstrStartFolder)
        mlngFolderCount += 1

        sw.Write(GetHTMLPageHeader())
        sw.Write(GetReportHeader())

        If chkExcel.Checked = True Then
        Else
            ' This table stays open through every folder and file row and is closed just before
            ' the page footer.
            sw.Write("<table align='center' border='0' style='width:600px;'>")
        End If

        If maryFolderList.Count > 0 Then

            ' Without a key, an evaluation note precedes the listing; in HTML it spans the same
            ' four columns as every full-width row.
            If bolProductKey = False Then
                If chkExcel.Checked = True Then
                    sw.Write("FoFiPrint is currently in evaluation mode.,,," & vbNewLine)
                    sw.Write("While in evaluation mode FoFiPrint can list up to three(3) subfolders with up to fifty(50) files per folder.,,," & vbNewLine)
                    sw.Write(",,," & vbNewLine)
                    sw.Write("You may purchase a product key to remove this restriction.,,," & vbNewLine)
                    sw.Write("Visit http://www.vendor.example to purchase a product key.,,," & vbNewLine)
                    sw.Write(",,," & vbNewLine)
                    sw.Write("Thank you for supporting the continued development of FoFiPrint.,,," & vbNewLine)
                    sw.Write(",,," & vbNewLine)
                Else
                    '#######################################################
                    'Note Area
                    '#######################################################
                    sw.Write("<tr>")
                    sw.Write("<td colspan='4'><hr></td></tr>")
                    sw.Write("<tr>")
                    sw.Write("<td colspan='4' style='font-size:" & mstrFontSize01 & "; font-weight:bold; color:#ff0000;'>Note</td></tr>")
                    sw.Write("<tr>")
                    sw.Write("<td colspan='4' style='font-size:" & mstrFontSize01 & "'>")
                    sw.Write("FoFiPrint is currently in <font color='#ff0000'>evaluation mode</font>.  " &
                             "While in <font color='#ff0000'>evaluation mode</font>, FoFiPrint " &
                             "can list up to three(3) subfolders with up to fifty(50) files per folder. ")
                    sw.Write("You may purchase a product key to remove this restriction.  " &
                             "Visit <a href='http://www.vendor.example' target='-blank'>www.vendor.example</a> " &
                             "to purchase a product key.<br><br>")
                    sw.Write("Thank you for supporting the continued development of FoFiPrint.</td></tr>")
                    sw.Write("<tr>")
                    sw.Write("<td colspan='4'><hr></td></tr>")
                End If
            End If

            ' Each folder gets a title row. Only in the detailed mode (radListType01) does it also
            ' get a column header and one row per file; otherwise just the folder rows are
            ' written.
            For lngCount01 = 0 To maryFolderList.Count - 1

                strTmpStr = maryFolderList(lngCount01).ToString

                If chkExcel.Checked = True Then
                    ' Commas are stripped from the path so it stays in the first CSV field, and
                    ' the three trailing commas pad the line to four fields.
                    sw.Write(strTmpStr.Replace(",", "") & ",,," & vbNewLine)
                Else

                    ' Long paths are broken to fit the 600px table. The second check runs on the
                    ' already lengthened string: a 200-character path becomes 204 long after the
                    ' first break, and the second break lands after 176 original characters.
                    If strTmpStr.Length > 90 Then
                        strTmpStr = strTmpStr.Insert(90, "<br>")
                    End If

                    If strTmpStr.Length > 180 Then
                        strTmpStr = strTmpStr.Insert(180, "<br>")
                    End If

                    sw.Write("<tr bgcolor='#c8e0fb'>")
                    sw.Write("<td colspan='4' valign='top' style='font-size:" & mstrFontSize01 & "; font-weight:bold;'>" & strTmpStr & "</td></tr>")

                End If

                If radListType01.Checked = True Then

                    If chkExcel.Checked = True Then
                        sw.Write(",")
                        sw.Write("File Name,")
                        sw.Write("Created,")
                        sw.Write("Size" & vbNewLine)
                    Else
                        sw.Write("<tr bgcolor='#e3eefb'>")
                        sw.Write("<td style='text-align:center; font-size:" & mstrFontSize01 & "; font-weight:bold; width:10px'>&nbsp;</td>")
                        sw.Write("<td style='text-align:center; font-size:" & mstrFontSize01 & "; font-weight:bold; width:320px'>File Name</td>")
                        sw.Write("<td style='text-align:center; font-size:" & mstrFontSize01 & "; font-weight:bold; width:180px'>Created</td>")
                        sw.Write("<td style='text-align:center; font-size:" & mstrFontSize01 & "; font-weight:bold; width:80px'>Size</td>")

                    End If

                    ' Files are gathered for one folder just before its rows are written, so the
                    ' file counter only advances during this phase.
                    BuildFileList(maryFolderList(lngCount01).ToString, "*.*")

                    If maryFileList.Count > 0 Then

                        For lngCount02 = 0 To (maryFileList.Count - 1)

                            Try
                                ' If the file vanished or cannot be read, the Catch writes an
                                ' error row in place of this file and the loop continues with the
                                ' next one.
                                fi = New FileInfo(maryFileList(lngCount02).ToString)
                                strFileName = fi.Name

                                If chkExcel.Checked = True Then

                                    sw.Write(",")
                                    sw.Write(strFileName.Replace(",", "") & ",")
                                    ' Assigning the Date to a String uses VB's implicit
                                    ' conversion, which formats it with the current regional
                                    ' settings.
                                    strCreationTime = fi.CreationTime
                                    sw.Write(strCreationTime & ",")
                                    lngSize = fi.Length

                                    ' Sizes above 1024 bytes are shown in KB. The division yields
                                    ' a Double that is rounded when stored back in the Long: 1536
                                    ' bytes gives 1.5 and shows 2 KB. Exactly 1024 stays in bytes.
                                    ' The unit is chosen from fi.Length, not from the reduced
                                    ' value.
                                    If lngSize > 1024 Then
                                        lngSize = lngSize / 1024
                                    End If

                                    sw.Write(lngSize)

                                    If fi.Length > 1024 Then
                                        sw.Write(" KB" & vbNewLine)
                                    Else
                                        sw.Write(" Bytes" & vbNewLine)
                                    End If

                                Else

                                    ' File names get the same wrapping as paths, at 50 and then at
                                    ' 100 characters of the already lengthened string.
                                    If strFileName.Length > 50 Then
                                        strFileName = strFileName.Insert(50, "<br>")
                                    End If

                                    If strFileName.Length > 100 Then
                                        strFileName = strFileName.Insert(100, "<br>")
                                    End If

                                    ' Rows alternate white and grey, starting with white: index 0
                                    ' gives (0+1) Mod 2 = 1, white; index 1 gives 0, grey.
                                    If ((lngCount02 + 1) Mod 2) = 0 Then
                                        strFileBgColor = "#f0f0f0"
                                    Else
                                        strFileBgColor = "#ffffff"
                                    End If

                                    sw.Write("<tr>")
                                    sw.Write("<td valign='top' style='text-align:left; font-size:" & mstrFontSize01 & "; width:10px;'>&nbsp;</td>")
                                    sw.Write("<td valign='top' style='text-align:left; font-size:" & mstrFontSize01 & "; width:320px; background-color:" & strFileBgColor & "'>" & strFileName & "</td>")
                                    strCreationTime = fi.CreationTime
                                    sw.Write("<td valign='top' style='text-align:center; font-size:" & mstrFontSize01 & "; width:180px; background-color:" & strFileBgColor & "'>" & strCreationTime & "</td>")
                                    lngSize = fi.Length

                                    If lngSize > 1024 Then
                                        lngSize = lngSize / 1024
                                    End If

                                    sw.Write("<td valign='top' style='text-align:right; font-size:" & mstrFontSize01 & "; width:80px; background-color:" & strFileBgColor & "'>")
                                    ' FormatNumber with no decimals adds digit grouping from the
                                    ' regional settings, for example 1,024 Bytes in HTML, while
                                    ' the CSV form writes the bare number.
                                    sw.Write(FormatNumber(lngSize, 0))

                                    If fi.Length > 1024 Then
                                        sw.Write(" KB")
                                    Else
                                        sw.Write(" Bytes")
                                    End If

                                    sw.Write("</td></tr>")

                                End If

                            Catch ex As Exception

                                ' In HTML this error row has a single cell and no closing row tag.
                                If chkExcel.Checked = True Then
                                    sw.Write("Error Accessing Files in This Folder,,," & vbNewLine)
                                Else
                                    sw.Write("<tr>")
                                    sw.Write("<td>")
                                    sw.Write("Error Accessing Files in This Folder</td>")
                                End If

                            End Try

                            ' The 5 ms pause and cancel check after every file bound how long
                            ' Abort waits. A cancel here leaves only this loop; the spacer row is
                            ' still written, and the outer loop's own check then stops the folder
                            ' loop.
                            System.Threading.Thread.Sleep(5)

                            If bolCancelProcess = True Then
                                Exit For
                            End If
                            ' Each written file row and each folder adds one report line, so
                            ' lblReportLineCount is the sum of both.
                            mlngReportLineCount += 1
                            WorkerProcess01.ReportProgress(mlngReportLineCount)

                        Next

                        If chkExcel.Checked = True Then
                        Else
                            sw.Write("<tr>")
                            sw.Write("<td colspan='4' style='font-size:" & mstrFontSize02 & "; font-weight:bold;'>&nbsp;</td></tr>")
                        End If

                        ' Clearing here lets the next BuildFileList start empty, so the evaluation
                        ' cap counts only that folder's files.
                        maryFileList.Clear()

                    Else

                        If chkExcel.Checked = True Then
                            ' The leading comma puts the text in the File Name column.
                            sw.Write(",Empty Folder,," & vbNewLine)
                        Else
                            sw.Write("<tr>")
                            sw.Write("<td style='text-align:left; font-size:" & mstrFontSize01 & "; width:10px'>&nbsp;</td>")
                            sw.Write("<td colspan='3' style='font-size:" & mstrFontSize01 & ";'>Empty Folder</td></tr>")
                        End If

                    End If

                End If

                System.Threading.Thread.Sleep(5)
                If bolCancelProcess = True Then
                    Exit For
                End If
                mlngReportLineCount += 1
                WorkerProcess01.ReportProgress(mlngReportLineCount)

            Next

            ' Folders that BuildFolderList could not read are appended after the listing. This
            ' still runs after a cancel, because Exit For only leaves the loop.
            If strErrorMessage <> "" Then

                If chkExcel.Checked = True Then
                    sw.Write(",,," & vbNewLine)
                    sw.Write("Warning!,,," & vbNewLine)
                    sw.Write(",,," & vbNewLine)
                    sw.Write("The following folders were not accessible by FoFiPrint due to " &
                        "access restrictions imposed by your computer's file system.,,," & vbNewLine)
                    sw.Write("Check the permissions assigned to these folders:,,," & vbNewLine)
                    sw.Write(",,," & vbNewLine)
                    sw.Write(strErrorMessage & ",,," & vbNewLine)
                Else
                    sw.Write("<tr>")
                    sw.Write("<td colspan='4'><hr></td></tr>")
                    sw.Write("<tr>")
                    sw.Write("<td colspan='4' style='font-size:" & mstrFontSize01 & "; font-weight:bold; color:#ff0000;'>Warning!</td></tr>")
                    sw.Write("<tr>")
                    sw.Write("<td colspan='4' style='font-size:" & mstrFontSize01 & "'>")
                    sw.Write("The following folders were not accessible by FoFiPrint due to " &
                        "access restrictions imposed by your computer's file system. ")
                    sw.Write("Check the permissions assigned to these folders:</td></tr>")
                    sw.Write("<tr>")
                    sw.Write("<td colspan='4'><hr></td></tr>")
                    sw.Write(strErrorMessage)
                    sw.Write("<tr>")
                    sw.Write("<td colspan='4'><hr></td></tr>")

                End If

            End If

            ' The CSV form needs no closing markup; HTML closes the listing table and then the
            ' page.
            If chkExcel.Checked = True Then
            Else
                sw.Write("</table>")
                sw.Write(GetHTMLPageFooter())
            End If

        End If

        ' Closing the writer flushes its buffer into the file before LoadReport can open it.
        sw.Close()
        fs.Close()

        sw.Dispose()
        fs.Dispose()

        sw = Nothing
        fs = Nothing

    End Sub

    ''' <summary>
    ''' Walks mstrCurrentFolder recursively, depth first. The field is reassigned before each
    ''' recursive call and is not restored afterwards, but the enclosing loop already holds its own
    ''' GetDirectories array, so siblings are still visited. The field therefore names the folder
    ''' being read when GetDirectories throws, which is what the Catch records.
    ''' </summary>
    Private Sub BuildFolderList()

        Dim strFolder As String

        Try

            For Each strFolder In Directory.GetDirectories(mstrCurrentFolder)
                ' Without a key, the cap applies to the whole list, not per level: once three
                ' folders are held, each pending level exits at its next iteration. The start
                ' folder is not yet in the list, so the report shows it plus up to three
                ' subfolders.
                If bolProductKey = False Then
                    If maryFolderList.Count >= 3 Then
                        Exit Sub
                    End If
                End If
                ' The folder is added before recursing, so a folder whose children cannot be read
                ' still appears in the listing, usually as an Empty Folder, as well as in the
                ' warning section.
                maryFolderList.Add(strFolder)
                mstrCurrentFolder = strFolder
                If bolSubFolders = True Then
                    BuildFolderList()
                End If
                ' The count rises only after a folder's subtree is finished, so in a deep tree the
                ' folder label trails the list.
                mlngFolderCount += 1
                System.Threading.Thread.Sleep(5)
                If bolCancelProcess = True Then
                    Exit Sub
                End If
                WorkerProcess01.ReportProgress(mlngFolderCount)

            Next

        Catch ex As Exception

            ' Access to some folders on your computer is restricted by normal OS security.
            ' There's nothing we can do to bypass this other than running the program as
            ' an administrator which is not advisable in our opinion. Therefore we are 
            ' just silently catching and listing these folders in the report output.

            If chkExcel.Checked = True Then
                ' Built at scan time, so the format follows chkExcel as it was while the scan ran.
                strErrorMessage = strErrorMessage & "Folder Access Error:" & mstrCurrentFolder & ",,," & vbNewLine
            Else
                strErrorMessage = strErrorMessage & "<tr>"
                strErrorMessage = strErrorMessage & "<td colspan='4' style='font-size:" & mstrFontSize01 & ";'><b>"
                strErrorMessage = strErrorMessage & "Folder Access Error:&nbsp;</b>" & mstrCurrentFolder & "</td></tr>"
            End If

        End Try

    End Sub

    ''' <summary>
    ''' Runs on a worker thread. The folder list must be complete before the output pass starts,
    ''' because ReadFilesWriteOutput iterates maryFolderList by index.
    ''' </summary>
    Private Sub BackgroundWorker01_DoWork(ByVal sender As Object, ByVal e As DoWorkEventArgs) Handles BackgroundWorker01.DoWork

        WorkerProcess01 = DirectCast(sender, BackgroundWorker)

        strErrorMessage = ""

        BuildFolderList()
        ReadFilesWriteOutput()

    End Sub

    ''' <summary>
    ''' Ignores the value passed to ReportProgress. Each bar's Maximum is set to its counter so far
    ''' and then stepped by one, and Increment stops at Maximum. All three bars are stepped on every
    ''' report, whatever phase raised it, so a bar whose counter is still zero stays empty.
    ''' </summary>
    Private Sub BackgroundWorker01_ProgressChanged(ByVal sender As Object, ByVal e As ProgressChangedEventArgs) Handles BackgroundWorker01.ProgressChanged

        lngProgressBar01Max = mlngFolderCount
        ProgressBar01.Maximum = lngProgressBar01Max
        ProgressBar01.Increment(1)
        ProgressBar01.Refresh()

        lngProgressBar02Max = mlngFileCount
        ProgressBar02.Maximum = lngProgressBar02Max
        ProgressBar02.Increment(1)
        ProgressBar02.Refresh()

        lngProgressBar03Max = mlngReportLineCount
        ProgressBar03.Maximum = lngProgressBar03Max
        ProgressBar03.Increment(1)
        ProgressBar03.Refresh()

        lblFolderCount.Text = mlngFolderCount
        lblFolderCount.Refresh()

        lblFileCount.Text = mlngFileCount.ToString()
        lblFileCount.Refresh()

        lblReportLineCount.Text = mlngReportLineCount.ToString()
        lblReportLineCount.Refresh()

        ' Reports already queued when Abort was pressed can still arrive afterwards; this block
        ' restores the cleared state after the increments above.
        If bolCancelProcess = True Then

            ProgressBar01.Value = 0
            ProgressBar01.Refresh()

            ProgressBar02.Value = 0
            ProgressBar02.Refresh()

            ProgressBar03.Value = 0
            ProgressBar03.Refresh()

            lblStatus.Text = "Process Aborted"
            lblStatus.ForeColor = Color.Red
            lblStatus.Refresh()

            lblFolderCount.Text = 0
            lblFolderCount.Refresh()

            lblFileCount.Text = 0
            lblFileCount.Refresh()

            lblReportLineCount.Text = 0
            lblReportLineCount.Refresh()

            lblLoadingReport.Text = ""
            lblLoadingReport.Visible = False
            lblLoadingReport.Refresh()

        End If

    End Sub

    ''' <summary>
    ''' Runs on the UI thread once DoWork returns. An exception thrown while writing the report
    ''' comes back here as e.Error.
    ''' </summary>
    Private Sub BackgroundWorker01_RunWorkerCompleted(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs) Handles BackgroundWorker01.RunWorkerCompleted

        If e.Cancelled Then

        ElseIf e.Error IsNot Nothing Then

            MsgBox("Sorry, FoFiPrint was unable to write your report." & vbNewLine & vbNewLine & e.Error.Message, vbInformation, Nothing)

        Else

            lblLoadingReport.Text = "Loading Report..."
            lblLoadingReport.ForeColor = Color.Green
            lblLoadingReport.Visible = True
            lblLoadingReport.Refresh()

            ' The report file is written even on an aborted run, but only an uncancelled run
            ' offers to open it.
            If bolCancelProcess = False Then

                LoadReport()

                lblLoadingReport.Text = "Complete!"
                lblLoadingReport.ForeColor = Color.Green
                lblLoadingReport.Visible = True
                lblLoadingReport.Refresh()

            Else

                ProgressBar01.Value = 0
                ProgressBar01.Refresh()

                ProgressBar02.Value = 0
                ProgressBar02.Refresh()

                ProgressBar03.Value = 0
                ProgressBar03.Refresh()

                lblStatus.Text = "Process Aborted"
                lblStatus.ForeColor = Color.Red
                lblStatus.Refresh()

                lblFolderCount.Text = 0
                lblFolderCount.Refresh()

                lblFileCount.Text = 0
                lblFileCount.Refresh()

                lblReportLineCount.Text = 0
                lblReportLineCount.Refresh()

                lblLoadingReport.Text = ""
                lblLoadingReport.Visible = False
                lblLoadingReport.Refresh()

            End If

        End If

        ' Buttons are re-enabled only once the worker has completed, whichever way it ended.
        SetPrintButtonStatusEnabled()
        ' The order of these three calls does not matter; they only toggle Enabled.
        SetBrowseButtonStatusEnabled()
        SetAbortButtonStatusDisabled()

    End Sub

    Private Sub SetBrowseButtonStatusDisabled()

        btnBrowse.Enabled = False

    End Sub

    Private Sub SetBrowseButtonStatusEnabled()

        btnBrowse.Enabled = True

    End Sub

    Private Sub SetPrintButtonStatusDisabled()

        btnPrintPreview.Enabled = False

    End Sub

    Private Sub SetPrintButtonStatusEnabled()

        btnPrintPreview.Enabled = True

    End Sub

    Private Sub SetAbortButtonStatusDisabled()

        btnAbort.Enabled = False

    End Sub

    Private Sub SetAbortButtonStatusEnabled()

        btnAbort.Enabled = True

    End Sub

    ''' <summary>
    ''' Enables Print only for a non-empty path that currently exists as a directory. It is called
    ''' on every text change, so each keystroke runs a Directory.Exists check.
    ''' </summary>
    Private Sub SetPrintButtonStatus()

        With Me

            If .txtFolderPath.Text = Nothing Or .txtFolderPath.Text = "" Then
                .btnPrintPreview.Enabled = False
            Else
                If Directory.Exists(.txtFolderPath.Text) Then
                    .btnPrintPreview.Enabled = True
                Else
                    .btnPrintPreview.Enabled = False
                End If
            End If

        End With

    End Sub

    ''' <summary>
    ''' Called at load and on every chkExcel change, so mstrOutputFile always matches the box; the
    ''' worker also reads the box directly when choosing markup.
    ''' </summary>
    Private Sub SetOutPutType()

        If chkExcel.Checked = True Then
            mstrOutputFile = "FoFiPrint.csv"
        Else
            mstrOutputFile = "FoFiPrint.htm"
        End If

    End Sub

    ''' <summary>
    ''' Process.Start opens the report with whatever program is associated with the .htm or .csv
    ''' extension. Declining only shows a message and leaves the file in place.
    ''' </summary>
    Private Sub LoadReport()

        Dim strTempStr As New StringBuilder
        Dim intResults As MsgBoxResult

        strTempStr.Append("FoFiPrint has finished preparing your report and will now load it into either your default web browser or Microsoft Excel, ")
        strTempStr.Append("depending on the option you've selected." & vbNewLine & vbNewLine)
        strTempStr.Append("The loading of this report may take a few minutes if you've selected a folder containing ")
        strTempStr.Append("many subfolders and files.  Please be patient." & vbNewLine & vbNewLine)
        strTempStr.Append("Would you like to continue?")

        intResults = MsgBox(strTempStr.ToString, vbYesNo, "FoFiPrint")

        If intResults = vbYes Then
            Process.Start(System.Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\FoFiPrint\" & mstrOutputFile)
        Else
            MsgBox("Print Process Cancelled")
        End If

    End Sub

    ''' <summary>
    ''' Opens the address with the system's default handler for links.
    ''' </summary>
    Private Sub lnkBuyProductKey_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkBuyProductKey.LinkClicked

        Process.Start("http://www.vendor.example")

    End Sub

    Private Sub txtFolderPath_TextChanged(sender As Object, e As EventArgs) Handles txtFolderPath.TextChanged

        SetPrintButtonStatus()

    End Sub

    Private Sub chkExcel_CheckedChanged(sender As Object, e As EventArgs) Handles chkExcel.CheckedChanged

        SetOutPutType()

    End Sub

    ''' <summary>
    ''' The text box receives SelectedPath whether or not the dialog was cancelled, and
    ''' SetPrintButtonStatus then decides whether Print is allowed.
    ''' </summary>
    Private Sub btnBrowse_Click(sender As Object, e As EventArgs) Handles btnBrowse.Click
        With Me
            .FolderBrowserDialog01.ShowDialog()
            .txtFolderPath.Text = .FolderBrowserDialog01.SelectedPath
            SetPrintButtonStatus()
        End With
    End Sub

    ''' <summary>
    ''' Buttons are disabled first so that a second click cannot start the busy worker. All scan
    ''' state is then reset here on the UI thread, because DoWork itself resets only
    ''' strErrorMessage.
    ''' </summary>
    Private Sub btnPrintPreview_Click(sender As Object, e As EventArgs) Handles btnPrintPreview.Click

        SetPrintButtonStatusDisabled()
        SetBrowseButtonStatusDisabled()
        SetAbortButtonStatusEnabled()

        mstrStartFolder = ""
        mstrStartFolder = txtFolderPath.Text

        mstrCurrentFolder = ""
        mstrCurrentFolder = mstrStartFolder

        maryFolderList.Clear()
        mlngFolderCount = 0

        maryFileList.Clear()
        mlngFileCount = 0

        mlngReportLineCount = 0

        bolCancelProcess = False

        lblLoadingReport.Text = ""
        lblLoadingReport.Visible = False
        lblLoadingReport.Refresh()

        lblStatus.Text = ""
        lblStatus.Visible = False
        lblStatus.Refresh()

        BackgroundWorker01.RunWorkerAsync()

    End Sub

    Private Sub chkSubFolders_CheckedChanged(sender As Object, e As EventArgs) Handles chkSubFolders.CheckedChanged

        ' Read by BuildFolderList at each folder, so it should not change while a scan runs.
        If chkSubFolders.Checked = True Then
            bolSubFolders = True
        Else
            bolSubFolders = False
        End If

    End Sub

    ''' <summary>
    ''' Only sets the flag. The worker stops at its next check, after at most one more item and its
    ''' 5 ms pause. Print and Browse stay disabled until the worker has completed, so Print cannot
    ''' restart the busy worker or clear the flag before the worker has seen it.
    ''' </summary>
    Private Sub btnAbort_Click(sender As Object, e As EventArgs) Handles btnAbort.Click

        bolCancelProcess = True

        ProgressBar01.Value = 0
        ProgressBar01.Refresh()

        ProgressBar02.Value = 0
        ProgressBar02.Refresh()

        ProgressBar03.Value = 0
        ProgressBar03.Refresh()

        lblStatus.Text = "Process Aborted"
        lblStatus.ForeColor = Color.Red
        lblStatus.Visible = True
        lblStatus.Refresh()

        lblFolderCount.Text = 0
        lblFolderCount.Refresh()

        lblFileCount.Text = 0
        lblFileCount.Refresh()

        lblReportLineCount.Text = 0
        lblReportLineCount.Refresh()

        lblLoadingReport.Text = ""
        lblLoadingReport.Visible = False
        lblLoadingReport.Refresh()

    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click

        With Me
            .Close()
        End With

    End Sub

    ''' <summary>
    ''' The license check comes first so the title and purchase link reflect it. The EULA dialog
    ''' appears only when the per-user setting read by GetSetting is not "1". WorkerReportsProgress
    ''' must be True, or ReportProgress throws.
    ''' </summary>
    Private Sub FoFiPrint_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        With Me

            Dim strEULAConfirmed As String = ""
            Dim frmEULA As FoFiPrintEULA

            CheckProductKey()
            CreateCacheFolder()
            lblStatus.Visible = False

            If bolProductKey = False Then
                Me.Text = "FoFiPrint - Evaluation Mode"
                lnkBuyProductKey.Visible = True
            Else
                Me.Text = "FoFiPrint - Licensed"
                lnkBuyProductKey.Visible = False
            End If

            BackgroundWorker01.WorkerReportsProgress = True
            BackgroundWorker01.WorkerSupportsCancellation = True
            bolCancelProcess = False
            mstrFontSize01 = "11px"
            mstrFontSize02 = "3px"
            SetOutPutType()
            SetPrintButtonStatus()
            strEULAConfirmed = GetSetting("FENROVAN FoFiPrint", "Configuration", "EULAConfirmed", "0")

            If strEULAConfirmed <> "1" Then
                frmEULA = New FoFiPrintEULA
                frmEULA.ShowDialog()
            End If

            ' Overrides the SetPrintButtonStatus call above, so Print stays disabled until the
            ' path text changes or Browse is used.
            SetPrintButtonStatusDisabled()
            SetAbortButtonStatusDisabled()

        End With

    End Sub

    Private Sub CloseToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles CloseToolStripMenuItem1.Click

        ' Ends the whole application, while btnClose closes only this form.
        Application.Exit()

    End Sub

    Private Sub AboutFoFiPrintToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AboutFoFiPrintToolStripMenuItem.Click

        Dim frmFoFiPrintInfo As New FoFiPrintAbout

        frmFoFiPrintInfo.ShowDialog()

    End Sub

    Private Sub EndUserLicenseAgreementToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles EndUserLicenseAgreementToolStripMenuItem1.Click

        Dim frmEULA As New FoFiPrintEULA

        frmEULA.ShowDialog()

    End Sub

    Private Sub InstallProductKeyToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles InstallProductKeyToolStripMenuItem.Click

        ' Modal. bolProductKey is read only at load, so a key installed here takes effect in this
        ' form only after it is loaded again.
        Dim frmProductKey As New FoFiPrintProductKey

        frmProductKey.ShowDialog()

    End Sub

End Class
