' Runs the program's own Form1 through the Inventor stand-in, on a temporary copy of the sample
' drawing. One class: the tests set INVENTOR_DOCUMENT, a process-wide setting.
Public Class Form1Tests

    ''' <summary>
    ''' The sample is found four folders above the test output directory. Each test works on a copy,
    ''' so the Cancel test can compare that copy's text with the untouched sample.
    ''' </summary>
    Private Shared ReadOnly Sample As String = IO.Path.Combine(AppContext.BaseDirectory, "..", "..", "..", "..", "stubs", "Inventor", "Sample.idw")

    Shared Sub New()
        ' An exception in a form's event handler during Application.Run is thrown out rather than
        ' sent to the Windows Forms error dialog. The shared constructor sets this before any form
        ' exists.
        Application.SetUnhandledExceptionMode(UnhandledExceptionMode.ThrowException)
    End Sub

    ' Copies the sample to a temporary file with the given ending and makes it the open document.
    Private Shared Function OpenCopy(ending As String) As String
        ' A new GUID name keeps the copies from clashing. The ending decides the document type
        ' that Application reports: .idw or .dwg reads as a drawing, and any other ending reads as
        ' a part.
        Dim path As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString() & ending)
        IO.File.Copy(Sample, path)
        ' Every Application created after this point reads this variable in its constructor and
        ' opens this copy.
        Environment.SetEnvironmentVariable("INVENTOR_DOCUMENT", path)
        Return path
    End Function

    ' Runs the form; a Timer acts on it once it is shown. The act must leave the form closed: at
    ' the next tick an open form fails the test.
    Private Shared Sub Run(act As Action(Of Form1))
        Dim form As New Form1
        Dim failure As Exception = Nothing
        Dim acted As Boolean = False
        ' Ticks arrive only once Application.Run pumps messages, so the first tick comes after the
        ' form has been shown and loaded.
        Dim timer As New Timer With {.Interval = 300}
        AddHandler timer.Tick, Sub()
                                   ' A second tick means the act returned but left the form open.
                                   ' Recording a failure and closing the form ends Application.Run
                                   ' instead of leaving the test hanging.
                                   If acted Then
                                       failure = New Exception("The form stayed open.")
                                       form.Close()
                                       Return
                                   End If
                                   acted = True
                                   ' An assertion raised here is on the message loop, so it is
                                   ' caught and the form is closed. Run then rethrows it after
                                   ' Application.Run returns.
                                   Try
                                       act(form)
                                   Catch ex As Exception
                                       failure = ex
                                       form.Close()
                                   End Try
                               End Sub
        timer.Start()
        Application.Run(form)
        timer.Dispose()
        ' The original exception is kept as the inner one, and the new exception is raised on the
        ' test's own call path.
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub

    ' Clicks a control as a user would, through its Click event.
    Private Shared Sub Click(target As Control)
        ' OnClick is protected, so it is reached through reflection. It raises Click for any
        ' control, while PerformClick exists only on buttons.
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(target, {EventArgs.Empty})
    End Sub

    ' Picks a date in the calendar as a user would, through its DateSelected event.
    Private Shared Sub Pick(calendar As MonthCalendar, day As Date)
        ' SetDate moves the selection first, so a handler reading the calendar sees the day.
        ' Invoking the protected OnDateSelected then raises DateSelected.
        calendar.SetDate(day)
        GetType(MonthCalendar).GetMethod("OnDateSelected", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(calendar, {New DateRangeEventArgs(day, day)})
    End Sub

    <Fact>
    Public Sub LoadShowsPropertiesAndCancelLeavesFile()
        Dim path As String = OpenCopy(".idw")
        Run(Sub(f)
                Assert.Equal("A. Novak", f.txtDrawn.Text)
                Assert.Equal(New Date(2026, 2, 27).ToShortDateString, f.txtDrawnDate.Text)
                Assert.Equal("J. Meyer", f.txtChecked.Text)
                Assert.Equal(New Date(2026, 3, 4).ToShortDateString, f.txtCheckedDate.Text)
                Assert.Equal("P. Ortega", f.txtMFG.Text)
                Assert.Equal(New Date(2026, 3, 11).ToShortDateString, f.txtMFGDate.Text)
                Assert.Equal("L. Chen", f.txtApproved.Text)
                Assert.Equal("", f.txtApprovedDate.Text)
                Assert.Equal("TB-1042-A", f.txtPartNumber.Text)
                Assert.Equal("B", f.txtRevNumber.Text)
                Assert.Equal("Mounting Bracket" & vbCrLf & "Steel, Zinc Plated", f.txtTitle.Text)
                Assert.Equal("Northfield Machine Works", f.txtCompany.Text)
                f.btnCancel.PerformClick()
            End Sub)
        ' Cancel must not write, so the copy's text still equals the sample's.
        Assert.Equal(IO.File.ReadAllText(Sample), IO.File.ReadAllText(path))
    End Sub

    <Fact>
    Public Sub OkWritesFieldsToDocument()
        Dim path As String = OpenCopy(".idw")
        Dim checkedDate As New Date(2026, 12, 1)
        Run(Sub(f)
                f.txtDrawn.Text = "R. Drawn"
                f.txtChecked.Text = "R. Checked"
                f.txtMFG.Text = "R. Mfg"
                f.txtApproved.Text = "R. Engr"
                f.txtPartNumber.Text = "TB-2000"
                f.txtRevNumber.Text = "C"
                f.txtTitle.Text = "New" & vbCrLf & "Title"
                f.txtCompany.Text = "Other Works"
                Click(f.txtCheckedDate)
                Pick(f.calSelectDate, checkedDate)
                ' With a part active, or with the drawing gone, OK says so and the form keeps its edits.
                For Each other As String In {OpenCopy(".ipt"), Nothing}
                    Environment.SetEnvironmentVariable("INVENTOR_DOCUMENT", other)
                    ' BeginInvoke defers the close until the OK handler's message box is pumping
                    ' messages. That box is the only other open form, so it closes and
                    ' PerformClick returns.
                    f.BeginInvoke(Sub() Application.OpenForms.Cast(Of Form).Single(Function(o) o IsNot f).Close())
                    f.btnOK.PerformClick()
                Next
                Environment.SetEnvironmentVariable("INVENTOR_DOCUMENT", path)
                ' With the variable pointing at the drawing again, the same form's edits are
                ' written on this third click.
                f.btnOK.PerformClick()
            End Sub)
        ' Loading a new document from the file shows that Update put the values on disk.
        Dim sets = New Inventor.DrawingDocument(path).PropertySets
        Dim design As Inventor.PropertySet = sets("Design Tracking Properties")
        Assert.Equal("R. Checked", design("Checked By").Value)
        Assert.Equal(checkedDate, design("Date Checked").Value)
        Assert.Equal("R. Mfg", design("Mfg Approved By").Value)
        ' The MFG date box was not edited, so the stored value matches the one the form loaded.
        Assert.Equal(New Date(2026, 3, 11), design("Mfg Date Approved").Value)
        Assert.Equal("R. Engr", design("Engr Approved By").Value)
        ' The approved date box loaded empty and was left alone; this is the value stored for it.
        Assert.Equal(New Date(1601, 1, 1), design("Engr Date Approved").Value)
        Assert.Equal("TB-2000", design("Part Number").Value)
        ' Creation Time holds the Drawn date box, which was not edited here.
        Assert.Equal(New Date(2026, 2, 27), design("Creation Time").Value)
        Assert.Equal("R. Drawn", sets("Inventor Summary Information")("Author").Value)
        Assert.Equal("C", sets("Inventor Summary Information")("Revision Number").Value)
        Assert.Equal("New" & vbCrLf & "Title", sets("Inventor Summary Information")("Title").Value)
        Assert.Equal("Other Works", sets("Inventor Document Summary Information")("Company").Value)
    End Sub

    <Fact>
    Public Sub CalendarPicksDateIntoClickedBox()
        OpenCopy(".idw")
        Dim day As New Date(2026, 5, 20)
        Run(Sub(f)
                Click(f.txtCheckedDate)
                Assert.True(f.calSelectDate.Visible)
                ' Clicking a date box opens the calendar already set to that box's current date.
                Assert.Equal(New Date(2026, 3, 4), f.calSelectDate.SelectionRange.Start)
                Pick(f.calSelectDate, day)
                Assert.Equal(day.ToShortDateString, f.txtCheckedDate.Text)
                Assert.False(f.calSelectDate.Visible)
                Click(f.txtApprovedDate)
                Assert.True(f.calSelectDate.Visible)
                ' Clicking the picture, or the form itself, hides the calendar without picking a
                ' date, so the empty approved box stays empty.
                Click(f.picTitleBlock)
                Assert.False(f.calSelectDate.Visible)
                Click(f.txtApprovedDate)
                Click(f)
                Assert.False(f.calSelectDate.Visible)
                Assert.Equal("", f.txtApprovedDate.Text)
                f.Close()
            End Sub)
    End Sub

    <Theory>
    <InlineData(Nothing)>
    <InlineData(".ipt")>
    Public Sub NoDrawingShowsMessageAndCloses(ending As String)
        ' The variable is cleared first so the Nothing case finds no document; with an ending
        ' given, the part copy becomes active instead.
        Environment.SetEnvironmentVariable("INVENTOR_DOCUMENT", Nothing)
        If ending IsNot Nothing Then OpenCopy(ending)
        Dim caption As String = Nothing
        Run(Sub(f)
                ' Single requires exactly one other open form, which is the message box shown in
                ' place of the editing form.
                Dim box As Form = Application.OpenForms.Cast(Of Form).Single(Function(o) o IsNot f)
                caption = box.Text
                box.Close()
            End Sub)
        Assert.Equal("No Drawing", caption)
    End Sub

End Class
