' Browses a book catalog database held in a separate connection, with search, result lists and a
' details panel for one book. On load the form positions itself, disables every top-level control
' except the loading indicators, shows the catalog's last-update date in the caption, and then
' starts Timer1, whose single tick calls BuildInterface. Search text changes only enable Timer2,
' so searching is deferred to that timer. The radio buttons set m_SearchType and decide which of
' four overlapping criteria panels is visible. Choosing a book leads to loadBookInViewerPanel, and
' buttons on the details panel copy a creator, contributor or subject back into the search box to
' start a new search.
Option Strict Off
Option Explicit On
Imports System.Collections.Generic
Partial Friend Class frmGutenbergCatalog
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' This runs on every close path, so the position is saved even when the window is closed from
    ''' its title bar instead of cmdClose.
    ''' </summary>
    Private Sub frmGutenbergCatalog_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        FormPosSave(Me)
    End Sub

    Private Sub chbMatchCase_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chbMatchCase.CheckedChanged
        ' CheckState converts as Unchecked to False, and both Checked and Indeterminate to True.
        m_matchcase = CBool(chbMatchCase.CheckState)

        ' Calling the handler directly only re-enables Timer2, so the current search text is
        ' searched again under the new case setting without the user editing it.
        Call tbSearchCriteria_TextChanged(tbSearchCriteria, New System.EventArgs())
    End Sub

    Private Sub frmGutenbergCatalog_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        Dim MyFormHasPositionSaved As Boolean

        ' With no saved position the form is centred on the primary screen, e.g. a screen 1080
        ' high and a form 600 high give Top = (1080 - 600) / 2 = 240.
        If Not DorberexGlobals.blnMyPos Then
            Top = (System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height - Height) / 2
            Left = (System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width - Width) / 2
        Else
            MyFormHasPositionSaved = FormPosRestore(Me)
        End If


        Dim ctlX As Control
        Dim ert As Exception
        Dim strSQL As String

        ' If the query or the field read throws, the caption keeps no date and loading carries on
        ' with the state resets below.
        Try

            ' All four criteria panels share the same spot, so they stack on top of one another
            ' and CriteriaRadioButtons_CheckedChanged decides which one shows.
            pnlTitle.Left = 3
            pnlTitle.Top = 149
            pnlAuthor.Left = 3
            pnlAuthor.Top = 149
            pnlContributor.Left = 3
            pnlContributor.Top = 149
            pnlSubject.Left = 3
            pnlSubject.Top = 149

            ' Only top-level controls are walked, and children are disabled along with their
            ' container, so the loading panel, label and progress bar are the only parts the user
            ' can see working until Timer1 fires.
            For Each ctlX In Me.Controls
                If ctlX.Name <> "pnlLoading" And ctlX.Name <> "lblLoading" And ctlX.Name <> "progbarLoading" Then
                    ctlX.Enabled = False
                End If
            Next ctlX

            ' rsGather is a form-level recordset, and only the current (first) row's PGLastUpdated
            ' is shown, formatted month/day/year.
            strSQL = "Select * from PGDescriptionTBL"
            rsGather = GetRS(strSQL, cnstring)
            Me.Text = Me.Text & " - Last update on : " & Format(rsGather.Fields("PGLastUpdated").Value, "MM/dd/yyyy")

        Catch ert

        End Try

        ' Search state is reset before Timer1 starts, so BuildInterface begins with no case
        ' matching and no results flagged.
        m_SearchState = 0
        m_booResultsFound = False
        m_matchcase = False

        ' Showing the form before enabling Timer1 lets the loading indicators paint before
        ' BuildInterface runs on the first tick.
        Me.Show()
        Timer1.Enabled = True

    End Sub

    ''' <summary>
    ''' Closing this window passes control to the main form's exit handler with no sender, so a
    ''' title-bar close does not just hide this form.
    ''' </summary>
    Private Sub frmGutenbergCatalog_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        frmDorberexLibrary.mnuExit_Click(Nothing, New System.EventArgs())
    End Sub

    ''' <summary>
    ''' Searching itself happens on Timer2's tick, so code that wants a refreshed search calls this
    ''' handler directly, as the match-case and "more" buttons do.
    ''' </summary>
    Private Sub tbSearchCriteria_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbSearchCriteria.TextChanged
        Timer2.Enabled = True
    End Sub

    ''' <summary>
    ''' m_SearchType codes are 0 title, 1 creator, 2 contributor, 3 subject and 4 metadata. Title
    ''' and metadata both use pnlTitle and hide the book list and cmdShowAll.
    ''' </summary>
    Private Sub CriteriaRadioButtons_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles rbSubject.CheckedChanged, rbContributor.CheckedChanged, rbCreator.CheckedChanged, rbEText.CheckedChanged, rbMetaData.CheckedChanged

        Dim strCriteria As String
        If rbEText.Checked = True Then
            m_SearchType = 0
            lstvwBookListResults.Visible = False
            cmdShowAll.Visible = False
            pnlTitle.Visible = True
            pnlAuthor.Visible = False
            pnlContributor.Visible = False
            pnlSubject.Visible = False

        ElseIf rbCreator.Checked = True Then
            m_SearchType = 1
            lstvwBookListResults.Visible = True
            cmdShowAll.Visible = True
            pnlTitle.Visible = False
            pnlAuthor.Visible = True
            pnlContributor.Visible = False
            pnlSubject.Visible = False

        ElseIf rbContributor.Checked = True Then
            m_SearchType = 2
            lstvwBookListResults.Visible = True
            cmdShowAll.Visible = True
            pnlTitle.Visible = False
            pnlAuthor.Visible = False
            pnlContributor.Visible = True
            pnlSubject.Visible = False


        ElseIf rbSubject.Checked = True Then
            m_SearchType = 3
            lstvwBookListResults.Visible = True
            cmdShowAll.Visible = True
            pnlTitle.Visible = False
            pnlAuthor.Visible = False
            pnlContributor.Visible = False
            pnlSubject.Visible = True


        ElseIf rbMetaData.Checked = True Then
            m_SearchType = 4
            lstvwBookListResults.Visible = False
            cmdShowAll.Visible = False
            pnlTitle.Visible = True
            pnlAuthor.Visible = False
            pnlContributor.Visible = False
            pnlSubject.Visible = False

        End If
        ' A change of criteria type drops all earlier results and the book shown, because they
        ' were found under the old type.
        lstbxFoundCriteria.Items.Clear()
        lstvwBookListResults.Items.Clear()
        Call clearBookPanel()

        ' Blanking and restoring the text raises TextChanged twice, and DoEvents lets pending
        ' messages run in between, so a non-empty search is rerun under the new type. An empty box
        ' is left as it is.
        strCriteria = tbSearchCriteria.Text
        If strCriteria <> "" Then
            tbSearchCriteria.Text = ""
            System.Windows.Forms.Application.DoEvents()
            tbSearchCriteria.Text = strCriteria
        End If
        tbSearchCriteria.Focus()
    End Sub

    ''' <summary>
    ''' The form is hidden rather than closed, so FormClosed and its exit call are not raised. The
    ''' main form is then shown and reinitialised.
    ''' </summary>
    Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click
        Me.Hide()
        FormPosSave(Me)
        frmDorberexLibrary.Show()
        frmDorberexLibrary.myInitialize()
    End Sub

    Private Sub lstbxFoundCriteria_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstbxFoundCriteria.SelectedIndexChanged
        ' SelectedIndex becomes -1 when the list is cleared or deselected, and that case must not
        ' load a panel.
        If lstbxFoundCriteria.SelectedIndex > -1 Then
            FoundCriteriaIndexChangedPanelRoutine()
        End If
    End Sub

    ''' <summary>
    ''' Every detail field, tooltip and list is emptied, and LoadDataRepeater is then given a fixed
    ''' string instead of a book id.
    ''' </summary>
    Private Sub clearBookPanel()

        Me.tbBookTitle.Text = ""
        Me.ToolTip1.SetToolTip(tbBookTitle, "")
        Me.tbBookDescription.Text = ""
        Me.lblTitleCountOfAuthorWorks.Text = ""
        Me.lblTitleCountOfContributorWorks.Text = ""
        Me.lblBookPublisher.Text = ""
        Me.ToolTip1.SetToolTip(lblBookPublisher, "")
        Me.lblBookCreated.Text = ""
        Me.lblBookLanguage.Text = ""
        Me.tbBookAltTitle.Text = ""
        Me.lblBookCategory.Text = ""
        Me.lblBookRights.Text = ""
        Me.tbeTextID.Text = ""
        Me.cbBookCreators.Items.Clear()
        Me.cbBookContributor.Items.Clear()
        Me.cbBookTOC.Items.Clear()
        Me.lbBookSubjects.Items.Clear()
        Call LoadDataRepeater("bobissmiling639")

    End Sub

    Private Sub Timer1_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer1.Tick

        ' Disabling first makes this tick a one-shot, so BuildInterface runs once per load.
        Timer1.Enabled = False
        BuildInterface()

    End Sub


    ''' <summary>
    ''' Fills the details panel from one joined query, then from separate lookups for creators,
    ''' contributors and subjects, and finally from work counts. The code assumes at least one row
    ''' matches bookid, because it reads fields right after MoveFirst.
    ''' </summary>
    Private Sub loadBookInViewerPanel(ByVal bookid As String)

        Dim datarowbook As ADODB.Recordset = New ADODB.Recordset

        Dim TOCs As Array = Nothing
        Dim i As Short
        Dim AuthorIds As String = ""
        Dim ContributorIds As String = ""
        Dim AuthorIdstoAvoid As New ArrayList
        Dim ContributorIdstoAvoid As New ArrayList
        Dim SubjectIds As String = ""
        Dim SubjectIdstoAvoid As New ArrayList

        Dim strSql As String
        Dim tmpSql As String

        Dim recordcount As Short

        clearBookPanel()

        ' The three left joins return one row per creator × contributor × subject combination. For
        ' example, 2 creators, 1 contributor and 3 subjects give 6 rows, so ids repeat, and the
        ' loop below removes duplicates. Single quotes in bookid are doubled for the SQL literal.
        strSql = "SELECT * FROM (((eTextTBL AS eT LEFT JOIN CrossCreatorTBL AS ccrT ON eT.PG_EtextID =  ccrT.PG_EtextID) LEFT JOIN CrossContributorTBL AS ccnT ON eT.PG_EtextID =  ccnT.PG_EtextID) LEFT JOIN CrossSubjectTBL AS sT ON eT.PG_EtextID =  sT.PG_EtextID) WHERE eT.PG_EtextID = '" & Replace(bookid, "'", "''") & "'"

        datarowbook = GetRS(strSql, cnstring)

        datarowbook.MoveFirst()

        tbBookTitle.Text = datarowbook.Fields("PG_Title").Value.ToString
        ToolTip1.SetToolTip(tbBookTitle, datarowbook.Fields("PG_Title").Value.ToString)
        If datarowbook.Fields("PG_Description").Value.ToString <> "" Then
            tbBookDescription.Text = datarowbook.Fields("PG_Description").Value.ToString
        End If
        If datarowbook.Fields("PG_Publisher").Value.ToString <> "" Then
            lblBookPublisher.Text = Mid(datarowbook.Fields("PG_Publisher").Value.ToString, 1, 50)
            ToolTip1.SetToolTip(lblBookPublisher, datarowbook.Fields("PG_Publisher").Value.ToString)
        End If
        ' A DBNull date becomes an empty string through ToString, and CDate rejects it, so
        ' PG_Created must hold a parseable date.
        lblBookCreated.Text = FormatDateTime(CDate(datarowbook.Fields("PG_Created").Value.ToString), DateFormat.ShortDate)
        lblBookLanguage.Text = datarowbook.Fields("PG_Language").Value.ToString
        tbBookAltTitle.Text = datarowbook.Fields("PG_Alternative").Value.ToString
        lblBookCategory.Text = datarowbook.Fields("PG_Category").Value.ToString
        lblBookRights.Text = datarowbook.Fields("PG_Rights").Value.ToString
        ' The field is qualified with the eT alias because each joined table also has a PG_EtextID
        ' column.
        tbeTextID.Text = datarowbook.Fields("eT.PG_EtextID").Value.ToString

        If datarowbook.Fields("PG_TOC").Value.ToString <> "" Then
            ' The table of contents is stored pipe-separated, e.g. "Preface|Chapter 1|Chapter 2"
            ' becomes three combo items.
            TOCs = Split(datarowbook.Fields("PG_TOC").Value.ToString, "|")
        End If


        If Not TOCs Is Nothing Then
            If TOCs.Length > 0 Then
                For i = 0 To TOCs.Length - 1
                    cbBookTOC.Items.Add(TOCs(i))
                Next i
            End If
        End If

        ' The loop depends on RecordCount being a real count, since a value of -1 would skip it.
        ' The Short counter limits it to 32767 rows.
        For i = 0 To datarowbook.RecordCount - 1

            ' Each id is added to the list only the first time it appears, so repeated join rows
            ' such as 12, 45, 12 build "12,45,".
            If datarowbook.Fields("PG_CreatorID").Value.ToString <> "" Then
                If AuthorIdstoAvoid.Contains(datarowbook.Fields("PG_CreatorID").Value.ToString) = False Then
                    AuthorIdstoAvoid.Add(datarowbook.Fields("PG_CreatorID").Value.ToString)
                    AuthorIds = AuthorIds & datarowbook.Fields("PG_CreatorID").Value.ToString & ","
                End If
            End If

            If datarowbook.Fields("PG_ContributorID").Value.ToString <> "" Then
                If ContributorIdstoAvoid.Contains(datarowbook.Fields("PG_ContributorID").Value.ToString) = False Then
                    ContributorIdstoAvoid.Add(datarowbook.Fields("PG_ContributorID").Value.ToString)
                    ContributorIds = ContributorIds & datarowbook.Fields("PG_ContributorID").Value.ToString & ","
                End If
            End If

            If datarowbook.Fields("PG_SubjectID").Value.ToString <> "" Then
                If SubjectIdstoAvoid.Contains(datarowbook.Fields("PG_SubjectID").Value.ToString) = False Then
                    SubjectIdstoAvoid.Add(datarowbook.Fields("PG_SubjectID").Value.ToString)
                    SubjectIds = SubjectIds & datarowbook.Fields("PG_SubjectID").Value.ToString & ","
                End If
            End If

            datarowbook.MoveNext()
        Next

        ' The trailing comma is removed, so "12,45," becomes "12,45", ready for the IN clause.
        If AuthorIds.EndsWith(",") = True Then
            AuthorIds = AuthorIds.Substring(0, AuthorIds.Length - 1)
        End If
        If ContributorIds.EndsWith(",") = True Then
            ContributorIds = ContributorIds.Substring(0, ContributorIds.Length - 1)
        End If
        If SubjectIds.EndsWith(",") = True Then
            SubjectIds = SubjectIds.Substring(0, SubjectIds.Length - 1)
        End If

        If AuthorIds.Length > 0 Then
            ' Ids go into IN (...) unquoted, so they must be the numeric values read from the
            ' cross table.
            tmpSql = "Select * from CreatorTBL where PG_CreatorID IN (" & AuthorIds & ")"
            datarowbook = GetRS(tmpSql, cnstring)
        Else
            datarowbook = Nothing
        End If

        ' Rows with an empty normalized name are skipped. Birth and death years go through CInt,
        ' so each added row needs numeric values in both.
        If Not datarowbook Is Nothing AndAlso datarowbook.RecordCount > 0 Then
            datarowbook.MoveFirst()
            recordcount = datarowbook.RecordCount - 1
            For i = 0 To recordcount
                If datarowbook.Fields("PG_Creator_NormalizedName").Value <> "" Then
                    cbBookCreators.Items.Add(New ListItemCreator(CInt(datarowbook.Fields("PG_CreatorID").Value), _
                                                                 CStr(datarowbook.Fields("PG_Creator_NormalizedName").Value), CStr(datarowbook.Fields("PG_Creator_LName").Value), _
                                                                 CStr(datarowbook.Fields("PG_Creator_NormalizedName").Value), CStr(datarowbook.Fields("PG_Creator_ExpandedInitials").Value), _
                                                                 CInt(datarowbook.Fields("PG_Creator_BirthYear").Value), CInt(datarowbook.Fields("PG_Creator_DeathYear").Value)))
                End If
                datarowbook.MoveNext()
            Next

            ' Selecting the first creator lets the count section below use SelectedIndex instead
            ' of falling back to item 0.
            cbBookCreators.SelectedIndex = 0
        End If

        If ContributorIds.Length > 0 Then
            tmpSql = "Select * from ContributorTBL where PG_ContributorID IN (" & ContributorIds & ") "
            datarowbook = GetRS(tmpSql, cnstring)
        Else
            datarowbook = Nothing
        End If

        If Not datarowbook Is Nothing AndAlso datarowbook.RecordCount > 0 Then
            datarowbook.MoveFirst()
            recordcount = datarowbook.RecordCount - 1
            For i = 0 To recordcount
                If datarowbook.Fields("PG_Contributor_NormalizedName").Value <> "" Then

                    cbBookContributor.Items.Add(New ListItemContributor(CInt(datarowbook.Fields("PG_ContributorID").Value), _
                                                                 CStr(datarowbook.Fields("PG_Contributor_NormalizedName").Value), CStr(datarowbook.Fields("PG_Contributor_LName").Value), _
                                                                 CStr(datarowbook.Fields("PG_Contributor_NormalizedName").Value), CStr(datarowbook.Fields("PG_Contributor_Role").Value), _
                                                                 CStr(datarowbook.Fields("PG_Contributor_ExpandedInitials").Value), _
                                                                 CInt(datarowbook.Fields("PG_Contributor_BirthYear").Value), CInt(datarowbook.Fields("PG_Contributor_DeathYear").Value)))
                End If
                datarowbook.MoveNext()
            Next

            cbBookContributor.SelectedIndex = 0
        End If

        If SubjectIds.Length > 0 Then
            tmpSql = "Select * from SubjectTBL where PG_SubjectID IN (" & SubjectIds & ") "
            datarowbook = GetRS(tmpSql, cnstring)
            If Not datarowbook.EOF Then datarowbook.MoveNext()
        Else
            datarowbook = Nothing
        End If

        If Not datarowbook Is Nothing AndAlso datarowbook.RecordCount > 0 Then
            datarowbook.MoveFirst()
            recordcount = datarowbook.RecordCount - 1
            For i = 0 To recordcount
                If datarowbook.Fields("PG_Subject").Value <> "" Then
                    ' Subjects are cut to their first 50 characters, and a double-click search
                    ' later uses this cut text.
                    lbBookSubjects.Items.Add(Mid(CStr(datarowbook.Fields("PG_Subject").Value), 1, 50))
                End If
                datarowbook.MoveNext()
            Next

        End If

        ' The tooltip advertises the double-click filter only when there is a subject to click.
        If lbBookSubjects.Items.Count > 0 Then
            Me.ToolTip1.SetToolTip(lbBookSubjects, "Double click a subject to filter on it.")
        Else
            Me.ToolTip1.SetToolTip(lbBookSubjects, "")
        End If

        Dim authorcount As Short = 0
        Dim contributorcount As Short = 0

        Dim where As String

        ' Both branches pass the table name first and the WHERE clause second to GetCount, even
        ' though the where and tmpSql variables swap roles between them.
        If cbBookCreators.Items.Count > 0 Then
            If cbBookCreators.SelectedIndex = -1 Then
                tmpSql = "CrossCreatorTBL"
                where = "Where PG_CreatorID=" & CStr(CType(cbBookCreators.Items(0), ListItemCreator).CreatorID)
                authorcount = GetCount(tmpSql, where, cnstring)
            Else
                where = "CrossCreatorTBL"
                tmpSql = "Where PG_CreatorID=" & CStr(CType(cbBookCreators.Items(cbBookCreators.SelectedIndex), ListItemCreator).CreatorID)
                authorcount = GetCount(where, tmpSql, cnstring)
            End If

            ' The count includes this book, since the creator id came from this book's cross-table
            ' rows. Only a count above 1 means other works exist to show with cmdMoreAuthor.
            If authorcount > 0 Then
                Me.lblTitleCountOfAuthorWorks.Text = "Count of Author's works in catalog: " & authorcount

                If authorcount > 1 Then
                    Me.cmdMoreAuthor.Visible = True
                Else
                    Me.cmdMoreAuthor.Visible = False
                End If
            Else
                Me.lblTitleCountOfAuthorWorks.Text = ""
                Me.cmdMoreAuthor.Visible = False
            End If
        Else
            Me.lblTitleCountOfAuthorWorks.Text = ""
            Me.cmdMoreAuthor.Visible = False
        End If

        If cbBookContributor.Items.Count > 0 Then

            If cbBookContributor.SelectedIndex = -1 Then
                where = "CrossContributorTBL"
                tmpSql = "Where PG_ContributorID=" & CStr(CType(cbBookContributor.Items(0), ListItemContributor).ContributorID)
                contributorcount = GetCount(where, tmpSql, cnstring)
            Else
                where = "CrossContributorTBL"
                tmpSql = "Where PG_ContributorID=" & CStr(CType(cbBookContributor.Items(cbBookContributor.SelectedIndex), ListItemContributor).ContributorID)
                contributorcount = GetCount(where, tmpSql, cnstring)
            End If

            ' The same rule applies to contributors: one work is this book alone, so
            ' cmdMoreContributor appears only from two works upward.
            If contributorcount > 0 Then
                Me.lblTitleCountOfContributorWorks.Text = "Count of Contributor's works in catalog: " & contributorcount
                If contributorcount > 1 Then
                    Me.cmdMoreContributor.Visible = True
                Else
                    Me.cmdMoreContributor.Visible = False
                End If
            Else
                Me.lblTitleCountOfContributorWorks.Text = ""
                Me.cmdMoreContributor.Visible = False
            End If
        Else
            Me.lblTitleCountOfContributorWorks.Text = ""
            Me.cmdMoreContributor.Visible = False
        End If

        ' The results list is hidden so the details panel is seen, and the data repeater is then
        ' loaded for the real book id.
        lstvwBookListResults.Visible = False
        LoadDataRepeater(bookid)
    End Sub

    Private Sub cmdMoreAuthor_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdMoreAuthor.Click
        If cbBookCreators.Items.Count > 0 Then
            If cbBookCreators.SelectedIndex > -1 Then
                ' Checking rbCreator raises CriteriaRadioButtons_CheckedChanged only if it was not
                ' already checked. The explicit TextChanged call below makes sure the search runs
                ' in both cases.
                Me.tbSearchCriteria.Text = CType(cbBookCreators.Items(cbBookCreators.SelectedIndex), ListItemCreator).CreatorNormalizedName
                Me.rbCreator.Checked = True
                Call Me.tbSearchCriteria_TextChanged(tbSearchCriteria, New System.EventArgs())
            End If
        End If

    End Sub

    Private Sub cmdMoreContributor_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdMoreContributor.Click
        If cbBookContributor.Items.Count > 0 Then
            If cbBookContributor.SelectedIndex > -1 Then
                ' The selected contributor's normalized name becomes the search text, the same way
                ' cmdMoreAuthor pivots on a creator.
                Me.tbSearchCriteria.Text = CType(cbBookContributor.Items(cbBookContributor.SelectedIndex), ListItemContributor).ContributorNormalizedName
                Me.rbContributor.Checked = True

                Call Me.tbSearchCriteria_TextChanged(tbSearchCriteria, New System.EventArgs())
            End If
        End If
    End Sub

    Private Sub lbBookSubjects_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbBookSubjects.DoubleClick
        If lbBookSubjects.Items.Count > 0 Then
            If lbBookSubjects.SelectedIndex > -1 Then
                ' Setting Text raises TextChanged when the text actually changes, which arms
                ' Timer2, and checking rbSubject reruns it under subject search if the type was
                ' different.
                Me.tbSearchCriteria.Text = CStr(Me.lbBookSubjects.Items(lbBookSubjects.SelectedIndex))
                Me.rbSubject.Checked = True
            End If
        End If
    End Sub

End Class
