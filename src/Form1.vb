' Edits the title-block properties of the drawing open in a running Inventor instance. When the
' form is shown, it attaches to Inventor and fills the text boxes from three document property
' sets. All four date boxes share one month calendar: clicking a box shows the calendar, and
' picking a day writes that day back into the box. OK looks up the active drawing again, writes
' the boxes into the same properties, updates the document and closes. Cancel closes without
' writing anything.
Imports Inventor
Public Class Form1

    ''' <summary>
    ''' Holds the date box the calendar will fill. DateHandler_Click sets it and
    ''' calSelectDate_DateSelected reads it, so the calendar must only become visible through a
    ''' date-box click.
    ''' </summary>
    Private dateText As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Serves all four date boxes, with sender telling which one was clicked. A box that already
    ''' holds text preselects that date in the calendar.
    ''' </summary>
    Private Sub DateHandler_Click(sender As Object, e As EventArgs) Handles txtDrawnDate.Click, txtCheckedDate.Click, txtMFGDate.Click, txtApprovedDate.Click
        Dim dateBox As System.Windows.Forms.TextBox = DirectCast(sender, System.Windows.Forms.TextBox)
        If dateBox.Text <> "" Then
            ' Parses the text with the current culture, the same format ToShortDateString produces
            ' when the boxes are filled.
            Dim tempDate As Date = dateBox.Text
            calSelectDate.SetSelectionRange(tempDate, tempDate)
        End If
        dateText = dateBox
        ' Restricts the calendar to a single day, so SelectionRange.Start is exactly the picked
        ' date.
        calSelectDate.MaxSelectionCount = 1
        calSelectDate.Visible = True
    End Sub

    ''' <summary>
    ''' Clicking the picture or the bare form hides the calendar and leaves every box unchanged.
    ''' </summary>
    Private Sub CancelCalendar_Click(sender As Object, e As EventArgs) Handles picTitleBlock.Click, Me.Click
        If calSelectDate.Visible Then
            calSelectDate.Visible = False
        End If
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub calSelectDate_DateSelected(sender As Object, e As DateRangeEventArgs) Handles calSelectDate.DateSelected
        ' Writes the date in short form so DateHandler_Click can parse it back on the next click.
        dateText.Text = calSelectDate.SelectionRange.Start.ToShortDateString()
        dateText.Focus()
        calSelectDate.Visible = False
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click

        'Declare Input
        Dim invApp As Inventor.Application
        ' Inventor or its drawing may be gone since Form1_Shown: the form then stays open with its edits.
        Try
            invApp = GetObject(Nothing, "Inventor.Application")
        Catch ex As System.Exception
            MsgBox("Inventor must be running with a drawing document open.", MsgBoxStyle.Critical, "No Drawing")
            Exit Sub
        End Try
        Dim oDrgDoc As Inventor.DrawingDocument
        ' Exits before the cast on the next line when the active document is not a drawing.
        If invApp.ActiveDocumentType <> DocumentTypeEnum.kDrawingDocumentObject Then
            MsgBox("Inventor must be running with a drawing document open.", MsgBoxStyle.Critical, "No Drawing")
            Exit Sub
        End If
        oDrgDoc = invApp.ActiveDocument


        'Set properties
        Dim oPropSetDesign As PropertySet
        oPropSetDesign = oDrgDoc.PropertySets("Design Tracking Properties")

        oPropSetDesign.Item("Checked By").Value = txtChecked.Text
        ' An empty date box is skipped, so the stored date stays unchanged; name fields are
        ' written even when blank.
        If txtCheckedDate.Text <> "" Then oPropSetDesign.Item("Date Checked").Value = CDate(txtCheckedDate.Text)
        oPropSetDesign.Item("Mfg Approved By").Value = txtMFG.Text
        If txtMFGDate.Text <> "" Then oPropSetDesign.Item("Mfg Date Approved").Value = CDate(txtMFGDate.Text)
        oPropSetDesign.Item("Engr Approved By").Value = txtApproved.Text
        If txtApprovedDate.Text <> "" Then oPropSetDesign.Item("Engr Date Approved").Value = CDate(txtApprovedDate.Text)
        oPropSetDesign.Item("Part Number").Value = txtPartNumber.Text
        oPropSetDesign.Item("Creation Time").Value = CDate(txtDrawnDate.Text)

        Dim oPropSetSumInfo As PropertySet
        ' Author, revision and title come from this set and company from the next one, matching
        ' the reads in Form1_Shown.
        oPropSetSumInfo = oDrgDoc.PropertySets("Inventor Summary Information")
        oPropSetSumInfo.Item("Author").Value = txtDrawn.Text
        oPropSetSumInfo.Item("Revision Number").Value = txtRevNumber.Text
        oPropSetSumInfo.Item("Title").Value = txtTitle.Text

        Dim oPropSetDocInfo As PropertySet
        oPropSetDocInfo = oDrgDoc.PropertySets("Inventor Document Summary Information")
        oPropSetDocInfo.Item("Company").Value = txtCompany.Text


        'Update Document
        oDrgDoc.Update()

        'Cleanup
        Me.Close()

    End Sub

    ''' <summary>
    ''' Runs once the form is displayed, so Me.Close here dismisses a form the user has already
    ''' seen.
    ''' </summary>
    Private Sub Form1_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown


        'Declare Input Variables
        Dim oDrgDoc As Inventor.DrawingDocument = Nothing
        Dim invApp As Inventor.Application = Nothing

        Dim oPropSetDesign As PropertySet
        Dim oPropSetSumInfo As PropertySet
        Dim oPropSetDocInfo As PropertySet

        'find opened inventor instance
        Try
            ' GetObject with no path attaches to an Inventor instance that is already running and
            ' throws when there is none.
            invApp = GetObject(Nothing, "Inventor.Application")
        Catch ex As System.Exception
            MsgBox("Inventor must be running with a drawing document open.", MsgBoxStyle.Critical, "No Drawing")
            Me.Close()
            Exit Sub
        End Try

        If invApp.ActiveDocumentType <> DocumentTypeEnum.kDrawingDocumentObject Then
            MsgBox("A drawing document open.", MsgBoxStyle.Critical, "No Drawing")
            Me.Close()
            Exit Sub
        Else
            oDrgDoc = invApp.ActiveDocument
        End If

        'Get properties
        oPropSetDesign = oDrgDoc.PropertySets("Design Tracking Properties")

        txtChecked.Text = oPropSetDesign.Item("Checked By").Value
        ' A stored date equal to 1/1/1601 leaves its box empty, and btnOK_Click then skips writing
        ' that property.
        If oPropSetDesign.Item("Date Checked").Value <> "1/1/1601" Then txtCheckedDate.Text = oPropSetDesign.Item("Date Checked").Value.ToShortDateString
        txtMFG.Text = oPropSetDesign.Item("Mfg Approved By").Value
        If oPropSetDesign.Item("Mfg Date Approved").Value <> "1/1/1601" Then txtMFGDate.Text = oPropSetDesign.Item("Mfg Date Approved").Value.ToShortDateString
        txtApproved.Text = oPropSetDesign.Item("Engr Approved By").Value
        If oPropSetDesign.Item("Engr Date Approved").Value <> "1/1/1601" Then txtApprovedDate.Text = oPropSetDesign.Item("Engr Date Approved").Value.ToShortDateString
        txtPartNumber.Text = oPropSetDesign.Item("Part Number").Value
        ' Creation Time is loaded without the 1/1/1601 check that the other three dates get.
        txtDrawnDate.Text = oPropSetDesign.Item("Creation Time").Value.ToShortDateString

        oPropSetSumInfo = oDrgDoc.PropertySets("Inventor Summary Information")

        txtDrawn.Text = oPropSetSumInfo.Item("Author").Value
        txtRevNumber.Text = oPropSetSumInfo.Item("Revision Number").Value
        txtTitle.Text = oPropSetSumInfo.Item("Title").Value

        oPropSetDocInfo = oDrgDoc.PropertySets("Inventor Document Summary Information")

        txtCompany.Text = oPropSetDocInfo.Item("Company").Value

    End Sub

End Class
