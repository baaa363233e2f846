Imports System.IO
Imports System.Reflection
Imports System.Threading
Imports System.Windows.Forms
Imports Xunit
Imports MainForm = FoFiPrint.FoFiPrint

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' One test for each thing the program does, driven through the forms' own controls. HOME
''' points at a fresh folder for the run, so the stored settings and the report folder are the
''' tests' own.
''' </summary>
Public Class FormTests

    ''' <summary>
    ''' Folder that RunReport reads the finished report from; the start-up test expects the main
    ''' form to have created it.
    ''' </summary>
    Private Shared ReadOnly WorkFolder As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), "FoFiPrint")
    ''' <summary>
    ''' Each folder row of the HTML report opens with exactly this markup, so counting it gives the
    ''' number of folder rows; a change to the report's row markup must be copied here.
    ''' </summary>
    Private Const FolderRow As String = "<tr bgcolor='#c8e0fb'>"
    ''' <summary>
    ''' Tests count this text as one per file row; with 60 files in evaluation mode they expect 50,
    ''' so it must occur once per file row and nowhere else.
    ''' </summary>
    Private Const FileRow As String = "width:320px; background-color:"

    Shared Sub New()
        ' The EULA form loads eula.rtf from the current folder, as when started from the output folder.
        Environment.CurrentDirectory = AppDomain.CurrentDomain.BaseDirectory
    End Sub

    Private Shared Function OpenMainForm() As MainForm
        ' The agreement is stored first because EulaShowsAgreementAndStoresTheAnswer ends by
        ' storing "0", and every test here must start from the accepted state.
        SaveSetting("FENROVAN FoFiPrint", "Configuration", "EULAConfirmed", "1")
        Dim frm As New MainForm
        ' Showing the form makes its controls visible, which PerformClick needs before it raises
        ' Click.
        frm.Show()
        Return frm
    End Function

    Private Shared Function NewFolder(ParamArray subFolders() As String) As String
        ' A random name under the temp folder gives each test its own tree, so no test sees
        ' another's files.
        Dim root = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(root)
        For Each subFolder In subFolders
            ' An entry may hold a path separator, as in child\grandchild; CreateDirectory makes
            ' every level of it.
            Directory.CreateDirectory(Path.Combine(root, subFolder))
        Next
        Return root
    End Function

    Private Shared Sub AddFiles(folder As String, count As Integer)
        For i = 1 To count
            ' Each file holds the one byte "x", so the reported sizes stay fixed.
            File.WriteAllText(Path.Combine(folder, "file" & i & ".txt"), "x")
        Next
    End Sub

    Private Shared Function Count(text As String, part As String) As Integer
        ' Removing every occurrence and dividing the lost length by the part's length counts
        ' non-overlapping matches, e.g. "abab" and "ab": (4 - 0) \ 2 = 2; an empty part would
        ' divide by zero.
        Return (text.Length - text.Replace(part, "").Length) \ part.Length
    End Function

    ''' <summary>
    ''' Clicks Print Preview and waits for the worker's own work to end. The form's worker handlers
    ''' are then unhooked before the worker completes, so LoadReport's Yes/No box never opens in a
    ''' test.
    ''' </summary>
    Private Shared Function RunReport(frm As MainForm, folder As String) As String
        ' Set once this test's DoWork handler is reached; added after the form was built, it runs
        ' after the DoWork handlers the form hooked then, so by that point the report file is
        ' written.
        Dim written As New ManualResetEvent(False)
        ' Holds the worker inside the handler until the form's handlers are unhooked, so
        ' completion cannot reach the form first.
        Dim release As New ManualResetEvent(False)
        AddHandler frm.BackgroundWorker01.DoWork, Sub()
                                                      written.Set()
                                                      release.WaitOne()
                                                  End Sub
        frm.txtFolderPath.Text = folder
        frm.btnPrintPreview.PerformClick()
        ' The 60-second bound turns a stalled worker into a failed test instead of a hung run.
        Assert.True(written.WaitOne(60000), "the report was not written")
        ' This must come before release.Set; in the other order the worker could complete while
        ' the form still handled it.
        frm.BackgroundWorker01 = Nothing
        release.Set()
        ' The file depends on chkExcel: the CSV report when checked, the HTML report otherwise.
        Return File.ReadAllText(Path.Combine(WorkFolder, If(frm.chkExcel.Checked, "FoFiPrint.csv", "FoFiPrint.htm")))
    End Function

    ''' <summary>
    ''' Pumps the form's messages until the worker's completion has run, closing any message box
    ''' that it opens. Returns how many message boxes were closed.
    ''' </summary>
    Private Shared Function WaitForCompletion(frm As MainForm) As Integer
        Dim closed = 0
        ' A Windows Forms timer ticks only through this thread's message loop, so it fires during
        ' the DoEvents calls below.
        Dim closer As New Windows.Forms.Timer With {.Interval = 100}
        AddHandler closer.Tick, Sub()
                                    ' Every open form but the one under test is closed and
                                    ' counted; ToList takes a copy first because Close changes
                                    ' OpenForms during the loop.
                                    For Each open In Application.OpenForms.Cast(Of Form)().Where(Function(f) f IsNot frm).ToList()
                                        open.Close()
                                        closed += 1
                                    Next
                                End Sub
        closer.Start()
        Dim limit = DateTime.Now.AddSeconds(60)
        ' The loop ends when the worker is no longer busy or after 60 seconds, whichever comes
        ' first.
        Do While frm.BackgroundWorker01.IsBusy AndAlso DateTime.Now < limit
            Application.DoEvents()
            Thread.Sleep(5)
        Loop
        ' One more pump lets anything still queued on the form's message loop run after IsBusy has
        ' turned false.
        Application.DoEvents()
        ' Disposing stops the timer, so it cannot close windows during later tests.
        closer.Dispose()
        Return closed
    End Function

    <Fact>
    Public Sub StartShowsEvaluationModeWithWorkingFolderAndPrintDisabled()
        Using frm = OpenMainForm()
            Assert.Equal("FoFiPrint - Evaluation Mode", frm.Text)
            Assert.True(frm.lnkBuyProductKey.Visible)
            Assert.True(Directory.Exists(WorkFolder))
            Assert.False(frm.btnPrintPreview.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub EulaShowsAgreementAndStoresTheAnswer()
        ' False comes last, so "0" is left stored; OpenMainForm stores "1" again before each
        ' main-form test.
        For Each agreed In {True, False}
            Using frm As New FoFiPrintEULA
                frm.Show()
                Assert.Contains("FENROVAN", frm.rtxEULA.Text)
                frm.chkAgree.Checked = agreed
                frm.btnClose.PerformClick()
            End Using
            ' The setting is read after the form is disposed, so the close click alone must have
            ' stored it.
            Assert.Equal(If(agreed, "1", "0"), GetSetting("FENROVAN FoFiPrint", "Configuration", "EULAConfirmed", ""))
        Next
    End Sub

    <Fact>
    Public Sub PrintPreviewIsEnabledOnlyForAnExistingFolder()
        Using frm = OpenMainForm()
            frm.txtFolderPath.Text = Path.GetTempPath()
            Assert.True(frm.btnPrintPreview.Enabled)
            frm.txtFolderPath.Text = ""
            Assert.False(frm.btnPrintPreview.Enabled)
            ' A random name that is never created, so the path does not exist.
            frm.txtFolderPath.Text = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
            Assert.False(frm.btnPrintPreview.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub HtmlReportListsStartFolderFirstWithFilesSizesAndEmptyFolders()
        Dim root = NewFolder("empty")
        File.WriteAllBytes(Path.Combine(root, "exact.bin"), New Byte(1023) {})
        ' 3000 bytes is about 2.93 KB, and the test expects it shown as "3 KB".
        File.WriteAllBytes(Path.Combine(root, "large.bin"), New Byte(2999) {})
        Using frm = OpenMainForm()
            Dim report = RunReport(frm, root)
            Assert.Contains("evaluation mode", report)
            Dim startRow = report.IndexOf(">" & root & "</td>")
            ' The start folder's row must exist (index 0 or more) and come before the row of its
            ' "empty" subfolder.
            Assert.InRange(startRow, 0, report.IndexOf(">" & Path.Combine(root, "empty") & "</td>"))
            Assert.Contains(">exact.bin</td>", report)
            Assert.Contains("024 Bytes</td>", report)
            Assert.Contains(">3 KB</td>", report)
            ' Only "empty" has no contents; the root holds two files.
            Assert.Equal(1, Count(report, "Empty Folder"))
        End Using
        ' A report file that cannot be created is told, and the form is ready for another try.
        Dim reportFile = Path.Combine(WorkFolder, "FoFiPrint.htm")
        File.Delete(reportFile)
        ' A directory under the report file's name makes writing that file fail.
        Directory.CreateDirectory(reportFile)
        Try
            Using frm = OpenMainForm()
                frm.txtFolderPath.Text = root
                frm.btnPrintPreview.PerformClick()
                ' The failure must close exactly one window besides the main form while waiting.
                Assert.Equal(1, WaitForCompletion(frm))
                Assert.True(frm.btnPrintPreview.Enabled)
                Assert.True(frm.btnBrowse.Enabled)
                Assert.False(frm.btnAbort.Enabled)
            End Using
        Finally
            ' Removing the directory lets later tests write the report again.
            Directory.Delete(reportFile)
        End Try
    End Sub

    <Fact>
    Public Sub CsvReportWritesFourColumnRowsWithoutCommasInNames()
        ' Commas in folder and file names must not add CSV fields; "a,b.txt" is expected as
        ' "ab.txt".
        Dim root = NewFolder("sub,folder")
        File.WriteAllText(Path.Combine(root, "a,b.txt"), "x")
        Using frm = OpenMainForm()
            frm.chkExcel.Checked = True
            Dim report = RunReport(frm, root)
            ' Each non-empty line must split into exactly four fields, that is, three commas.
            For Each line In report.Split({vbNewLine}, StringSplitOptions.RemoveEmptyEntries)
                Assert.Equal(4, line.Split(","c).Length)
            Next
            Assert.Contains(",ab.txt,", report)
            ' A folder line is its path followed by three empty fields.
            Assert.Contains(Path.Combine(root, "subfolder") & ",,,", report)
            Assert.Contains(",Empty Folder,,", report)
        End Using
    End Sub

    <Fact>
    Public Sub OptionsLeaveOutFilesOrDeeperSubfolders()
        Dim root = NewFolder(Path.Combine("child", "grandchild"))
        AddFiles(root, 1)
        Using frm = OpenMainForm()
            ' With this option the test expects three folder rows (root, child, grandchild) and no
            ' "File Name" header.
            frm.radListType02.Checked = True
            Dim report = RunReport(frm, root)
            Assert.Equal(3, Count(report, FolderRow))
            Assert.DoesNotContain("File Name", report)
        End Using
        Using frm = OpenMainForm()
            ' Without subfolders, child is listed but grandchild is not, and the one root file
            ' gives one file row.
            frm.chkSubFolders.Checked = False
            Dim report = RunReport(frm, root)
            Assert.Contains(">" & Path.Combine(root, "child") & "</td>", report)
            Assert.DoesNotContain("grandchild", report)
            Assert.Equal(1, Count(report, FileRow))
        End Using
    End Sub

    <Fact>
    Public Sub EvaluationModeCapsSubfoldersAndFiles()
        Dim root = NewFolder("s1", "s2", "s3", "s4")
        ' Sixty root files, ten more than the 50 file rows the test expects in evaluation mode.
        AddFiles(root, 60)
        Using frm = OpenMainForm()
            Dim report = RunReport(frm, root)
            Assert.Equal(4, Count(report, FolderRow))
            Assert.Equal(50, Count(report, FileRow))
        End Using
    End Sub

    <Fact>
    Public Sub AbortStopsTheWorkerAndResetsTheForm()
        Dim root = NewFolder("s1", "s2", "s3", "s4")
        For Each folder In Directory.GetDirectories(root)
            ' Fifty files in each of four subfolders plus fifty in the root keep the worker busy
            ' long enough to be aborted.
            AddFiles(folder, 50)
        Next
        AddFiles(root, 50)
        Using frm = OpenMainForm()
            frm.txtFolderPath.Text = root
            frm.btnPrintPreview.PerformClick()
            ' The pause gives the worker time to start; the outcome depends on this timing.
            Thread.Sleep(300)
            frm.btnAbort.PerformClick()
            ' Print again before the worker has reached its check: it must not start a second run.
            frm.btnPrintPreview.PerformClick()
            ' An abort is expected to close no windows while waiting.
            Assert.Equal(0, WaitForCompletion(frm))
            Dim report = File.ReadAllText(Path.Combine(WorkFolder, "FoFiPrint.htm"))
            ' One to three folder rows show the run stopped part way through the tree.
            Assert.InRange(Count(report, FolderRow), 1, 3)
            Assert.Equal("Process Aborted", frm.lblStatus.Text)
            Assert.Equal("0", frm.lblFolderCount.Text)
            Assert.Equal(0, frm.ProgressBar01.Value)
            Assert.True(frm.btnPrintPreview.Enabled)
            Assert.True(frm.btnBrowse.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub ProductKeyDialogCutsSavesAndKeepsTheKeyWhichTheCheckRefuses()
        ' Twenty-five characters; the box is expected to keep only the first twenty.
        Dim typed = "ABCDEFGHIJKLMNOPQRSTUVWXY"
        Using dlg As New FoFiPrintProductKey
            dlg.Show()
            dlg.txtProductKey.Text = typed
            Assert.Equal(typed.Substring(0, 20), dlg.txtProductKey.Text)
            dlg.btnSave.PerformClick()
        End Using
        Using dlg As New FoFiPrintProductKey
            dlg.Show()
            Assert.Equal(typed.Substring(0, 20), dlg.txtProductKey.Text)
            ' Saving an empty box must leave the earlier key stored, as checked below.
            dlg.txtProductKey.Text = ""
            dlg.btnSave.PerformClick()
        End Using
        Assert.Equal(typed.Substring(0, 20), GetSetting("FENROVAN FoFiPrint", "Configuration", "ProductKey", ""))
        ' The saved twenty letters fail the license check.
        Assert.False(New clsLicenseVer01().CheckProductKey())
    End Sub

    <Fact>
    Public Sub AboutShowsProductVersionAndCopyright()
        Dim program = GetType(FoFiPrintAbout).Assembly
        Using frm As New FoFiPrintAbout
            frm.Show()
            Assert.Equal("About FoFiPrint", frm.Text)
            Assert.Equal("FoFiPrint", frm.lblProductName.Text)
            Assert.Equal("Version " & program.GetName().Version.ToString(), frm.lblVersion.Text)
            Assert.Equal(program.GetCustomAttribute(Of AssemblyCopyrightAttribute)().Copyright, frm.lblCopyright.Text)
            Assert.Contains("FENROVAN", frm.lblCopyright.Text)
        End Using
    End Sub

End Class
