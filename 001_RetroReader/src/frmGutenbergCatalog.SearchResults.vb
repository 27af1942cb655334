' Loads the catalog tables into the form's subject, creator and contributor list boxes and a title
' array during startup. It then reacts to the user picking a found item by showing either one book
' or a list of books, plus facts about the picked creator, contributor or subject. BuildInterface
' calls Gather once per table in a fixed order, moving the loading progress bar between calls, and
' finally re-enables the form. FoundCriteriaIndexChangedPanelRoutine and the two combo box
' handlers read the shared m_SearchType to decide which branch applies. All database access goes
' through GetRS, GetCount and the cnstring connection string.
Imports System.Net.Mail

Partial Friend Class frmGutenbergCatalog
    Inherits System.Windows.Forms.Form

  'search type, 0=Title, 1=Creator, 2=Contributor, 3=Subject

    Private Sub FoundCriteriaIndexChangedPanelRoutine()
        ' Fills the book panel and the side panel for the item now selected in lstbxFoundCriteria.
        ' rs starts as a new, unopened recordset, so the state check before closing it still works
        ' in the title branch, which never opens it.
        Dim rs As New ADODB.Recordset
        Dim sql As String = ""

        ' Clearing first means details of the previous selection never linger when the new branch
        ' shows nothing or only a list.
        clearBookPanel()

        Select Case m_SearchType
            ' Types 0 and 4 share one path: the found list then holds ListItemTitle objects, and
            ' the selected title's ID goes straight to the viewer.
            Case 0, 4
                'search found a single title or was a title search - 
                'pass title id to sub to load it in viewer
                loadBookInViewerPanel(CType(lstbxFoundCriteria.Items(lstbxFoundCriteria.SelectedIndex), ListItemTitle).TitleID)
            Case 1 ' Author - we are displaying all of the authored works by this author
                If lstbxFoundCriteria.Items.Count > 0 Then
                    ' The subquery collects every eText ID linked to this creator in the cross
                    ' table, so the outer query returns one eTextTBL row per authored work.
                    sql = "SELECT * FROM eTextTBL WHERE PG_EtextID IN " & _
                    "(SELECT PG_eTextID FROM CrossCreatorTBL WHERE PG_CreatorID = " & _
                    CType(lstbxFoundCriteria.Items(lstbxFoundCriteria.SelectedIndex), ListItemCreator).CreatorID & ")"
                    rs = GetRS(sql, cnstring)
                    ' MoveFirst is skipped on an empty result, where there is no row to move to.
                    If Not rs.EOF Then rs.MoveFirst()
                    'If we got a single title id returned, then we need to automatically load it - otherwise display the list
                    If rs.RecordCount = 1 Then
                        lstvwBookListResults.Visible = False
                        cmdShowAll.Visible = False
                        loadBookInViewerPanel(rs.Fields("PG_eTextID").Value)
                    Else
                        lstvwBookListResults.Visible = True
                        cmdShowAll.Visible = True
                        ' DisplaySimple gets the recordset whenever the count is not exactly one,
                        ' including zero, so an author with no linked works shows an empty list
                        ' and does not load a book.
                        DisplaySimple(rs)

                    End If
                Else
                    ' With nothing in the found list, old results are cleared but the list stays
                    ' visible; cmdShowAll keeps whatever visibility it had.
                    lstvwBookListResults.Items.Clear()
                    lstvwBookListResults.Visible = True
                    
                End If
            Case 2 ' Contributor 
                If lstbxFoundCriteria.Items.Count > 0 Then
                    ' Same pattern as the creator branch, joined through CrossContributorTBL on
                    ' the contributor ID.
                    sql = "SELECT * FROM eTextTBL WHERE PG_EtextID IN " & _
                   "(SELECT PG_eTextID FROM CrossContributorTBL WHERE PG_ContributorID = " & _
                   CType(lstbxFoundCriteria.Items(lstbxFoundCriteria.SelectedIndex), ListItemContributor).ContributorID & ")"
                    rs = GetRS(sql, cnstring)
                    If Not rs.EOF Then rs.MoveFirst()
                    'If we got a single title id returned, then we need to automatically load it - otherwise display the list
                    If rs.RecordCount = 1 Then
                        lstvwBookListResults.Visible = False
                        cmdShowAll.Visible = False
                        loadBookInViewerPanel(rs.Fields("PG_eTextID").Value)
                    Else
                        lstvwBookListResults.Visible = True
                        cmdShowAll.Visible = True
                        DisplaySimple(rs)
                    End If
                Else
                    lstvwBookListResults.Items.Clear()
                    lstvwBookListResults.Visible = True

                End If
            Case 3 'Subject
                If lstbxFoundCriteria.Items.Count > 0 Then
                    ' Same pattern again, joined through CrossSubjectTBL on the subject ID.
                    sql = "SELECT * FROM eTextTBL WHERE PG_EtextID IN " & _
                   "(SELECT PG_eTextID FROM CrossSubjectTBL WHERE PG_SubjectID = " & _
                   CType(lstbxFoundCriteria.Items(lstbxFoundCriteria.SelectedIndex), ListItemSubject).SubjectID & ")"
                    rs = GetRS(sql, cnstring)
                    If Not rs.EOF Then rs.MoveFirst()
                    'If we got a single title id returned, then we need to automatically load it - otherwise display the list
                    If rs.RecordCount = 1 Then
                        lstvwBookListResults.Visible = False
                        cmdShowAll.Visible = False
                        loadBookInViewerPanel(rs.Fields("PG_eTextID").Value)
                    Else
                        lstvwBookListResults.Visible = True
                        cmdShowAll.Visible = True
                        DisplaySimple(rs)
                    End If
                Else
                    lstvwBookListResults.Items.Clear()
                    lstvwBookListResults.Visible = True

                End If
        End Select
        ' The close is guarded because the title branch leaves rs unopened, and closing an ADO
        ' recordset that is already closed raises an error.
        If rs.State = ADODB.ObjectStateEnum.adStateOpen Then rs.Close()

        'If we are showing something in the creator/contributor/subject panels then we need to populate the information on that panel too
        'Creator panel
        Select Case m_SearchType
            Case 1
                ' Each label checks SelectedIndex on its own, so with no selection every label is
                ' blanked rather than casting an item that is not there.
                If lstbxFoundCriteria.SelectedIndex <> -1 Then
                    lblNormalizedName.Text = "Name: " & CType(lstbxFoundCriteria.Items(lstbxFoundCriteria.SelectedIndex), ListItemCreator).CreatorNormalizedName
                Else
                    lblNormalizedName.Text = ""
                End If

                If lstbxFoundCriteria.SelectedIndex <> -1 Then
                    ' Tag keeps the bare normalized name, without the "Name: " prefix the label
                    ' text carries, for any code that reads it back.
                    lblNormalizedName.Tag = CType(lstbxFoundCriteria.Items(lstbxFoundCriteria.SelectedIndex), ListItemCreator).CreatorNormalizedName
                Else
                    lblNormalizedName.Tag = ""
                End If

                If lstbxFoundCriteria.SelectedIndex <> -1 Then
                    lblInitials.Text = "Initials: " & CType(lstbxFoundCriteria.Items(lstbxFoundCriteria.SelectedIndex), ListItemCreator).CreatorInitials
                Else
                    lblInitials.Text = ""
                End If

                If lstbxFoundCriteria.SelectedIndex <> -1 Then
                    ' GetCount counts cross-table rows for this creator, one row per linked work;
                    ' for example, three rows give "Count of works in catalog: 3".
                    lblCountOfWorks.Text = "Count of works in catalog: " & GetCount("CrossCreatorTBL", "Where PG_CreatorID=" & CType(lstbxFoundCriteria.Items(lstbxFoundCriteria.SelectedIndex), ListItemCreator).CreatorID, cnstring)
                Else
                    lblCountOfWorks.Text = ""
                End If

                If lstbxFoundCriteria.SelectedIndex <> -1 Then
                    ' A birth year of -5000 leaves the label empty; any other value, such as 1812,
                    ' gives "Born: 1812". IIf evaluates both branches, which is harmless here
                    ' because both are simple reads.
                    lblBorn.Text = IIf(CType(lstbxFoundCriteria.Items(lstbxFoundCriteria.SelectedIndex), ListItemCreator).CreatorBirthYear <> -5000, "Born: " & CType(lstbxFoundCriteria.Items(lstbxFoundCriteria.SelectedIndex), ListItemCreator).CreatorBirthYear, "")
                Else
                    lblBorn.Text = ""
                End If

                If lstbxFoundCriteria.SelectedIndex <> -1 Then
                    ' A death year of 5000 is treated the same way and leaves the label empty.
                    lblDied.Text = IIf(CType(lstbxFoundCriteria.Items(lstbxFoundCriteria.SelectedIndex), ListItemCreator).CreatorDeathYear <> 5000, "Died: " & CType(lstbxFoundCriteria.Items(lstbxFoundCriteria.SelectedIndex), ListItemCreator).CreatorDeathYear, "")
                Else
                    lblDied.Text = ""
                End If
                'Contributor panel
            Case 2
                ' The contributor panel mirrors the creator panel, using the contributor's own
                ' labels and adding a role line.
                If lstbxFoundCriteria.SelectedIndex <> -1 Then
                    lblConNormalizedName.Text = "Name: " & CType(lstbxFoundCriteria.Items(lstbxFoundCriteria.SelectedIndex), ListItemContributor).ContributorNormalizedName
                Else
                    lblConNormalizedName.Text = ""
                End If

                If lstbxFoundCriteria.SelectedIndex <> -1 Then
                    lblConNormalizedName.Tag = CType(lstbxFoundCriteria.Items(lstbxFoundCriteria.SelectedIndex), ListItemContributor).ContributorNormalizedName
                Else
                    lblConNormalizedName.Tag = ""
                End If


                If lstbxFoundCriteria.SelectedIndex <> -1 Then
                    lblConInitials.Text = "Initials: " & CType(lstbxFoundCriteria.Items(lstbxFoundCriteria.SelectedIndex), ListItemContributor).ContributorInitials
                Else
                    lblConInitials.Text = ""
                End If

                If lstbxFoundCriteria.SelectedIndex <> -1 Then
                    lblConRole.Text = "Role: " & CType(lstbxFoundCriteria.Items(lstbxFoundCriteria.SelectedIndex), ListItemContributor).ContributorRole
                Else
                    lblConRole.Text = ""
                End If

                If lstbxFoundCriteria.SelectedIndex <> -1 Then
                    lblConCountOfWorks.Text = "Count of works in catalog: " & GetCount("CrossContributorTBL", "Where PG_ContributorID=" & CType(lstbxFoundCriteria.Items(lstbxFoundCriteria.SelectedIndex), ListItemContributor).ContributorID, cnstring)
                Else
                    lblConCountOfWorks.Text = ""
                End If

                If lstbxFoundCriteria.SelectedIndex <> -1 Then
                    lblConBorn.Text = IIf(CType(lstbxFoundCriteria.Items(lstbxFoundCriteria.SelectedIndex), ListItemContributor).ContributorBirthYear <> -5000, "Born: " & CType(lstbxFoundCriteria.Items(lstbxFoundCriteria.SelectedIndex), ListItemContributor).ContributorBirthYear, "")
                Else
                    lblConBorn.Text = ""
                End If

                If lstbxFoundCriteria.SelectedIndex <> -1 Then
                    lblConDied.Text = IIf(CType(lstbxFoundCriteria.Items(lstbxFoundCriteria.SelectedIndex), ListItemContributor).ContributorDeathYear <> 5000, "Died: " & CType(lstbxFoundCriteria.Items(lstbxFoundCriteria.SelectedIndex), ListItemContributor).ContributorDeathYear, "")
                Else
                    lblConDied.Text = ""
                End If


                'Subject panel
            Case 3
                If lstbxFoundCriteria.SelectedIndex <> -1 Then
                    ' The subject panel shows only the number of works linked to the subject
                    ' through CrossSubjectTBL.
                    lblCountPerSubject.Text = "Count of works in catalog: " & GetCount("CrossSubjectTBL", "Where PG_SubjectID=" & CType(lstbxFoundCriteria.Items(lstbxFoundCriteria.SelectedIndex), ListItemSubject).SubjectID, cnstring)
                Else
                    lblCountPerSubject.Text = ""
                End If
        End Select

    End Sub

    ''' <summary>
    ''' Updates the author's work count for the title being shown and decides whether the button for
    ''' more works by that author appears.
    ''' </summary>
    Private Sub cbBookCreators_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbBookCreators.SelectedIndexChanged
        ' Only search types 0 and 4 show a single title with its creators, so other types leave
        ' the label and button untouched.
        If m_SearchType <> 0 And m_SearchType <> 4 Then Exit Sub
        Dim count As Short = 0
        If Not cbBookCreators.Items.Count > 0 Then Exit Sub 'as soon as there are no authors for the selected item, we need to stop

        ' When no creator is selected yet, the first creator in the combo box is counted instead.
        If cbBookCreators.SelectedIndex = -1 Then
            count = GetCount("CrossCreatorTBL", "Where PG_CreatorID=" & CType(cbBookCreators.Items(0), ListItemCreator).CreatorID, cnstring)
        Else
            count = GetCount("CrossCreatorTBL", "Where PG_CreatorID=" & CType(cbBookCreators.Items(cbBookCreators.SelectedIndex), ListItemCreator).CreatorID, cnstring)
        End If
        ' For example, a count of 3 shows "Count of Author's works in catalog: 3" with
        ' cmdMoreAuthor visible. A count of 1 shows the label but hides the button, and 0 blanks
        ' the label.
        If count > 0 Then
            lblTitleCountOfAuthorWorks.Text = "Count of Author's works in catalog: " & count
            ' The button only appears when the author has works besides the one already on screen.
            If count > 1 Then
                cmdMoreAuthor.Visible = True
            Else
                cmdMoreAuthor.Visible = False
            End If
        Else
            lblTitleCountOfAuthorWorks.Text = ""
            cmdMoreAuthor.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Mirrors the creator handler for the contributor combo box, its label and cmdMoreContributor.
    ''' </summary>
    Private Sub cbBookContributor_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbBookContributor.SelectedIndexChanged
        If m_SearchType <> 0 And m_SearchType <> 4 Then Exit Sub
        Dim count As Short = 0
        If Not cbBookContributor.Items.Count > 0 Then Exit Sub 'as soon as there are no contributors for the selected item, we need to stop
        If cbBookContributor.SelectedIndex = -1 Then
            count = GetCount("CrossContributorTBL", "Where PG_ContributorID=" & CType(cbBookContributor.Items(0), ListItemContributor).ContributorID, cnstring)
        Else
            count = GetCount("CrossContributorTBL", "Where PG_ContributorID=" & CType(cbBookContributor.Items(cbBookContributor.SelectedIndex), ListItemContributor).ContributorID, cnstring)
        End If
        If count > 0 Then
            lblTitleCountOfContributorWorks.Text = "Count of Contributor's works in catalog: " & count
            If count > 1 Then
                cmdMoreContributor.Visible = True
            Else
                cmdMoreContributor.Visible = False
            End If
        Else
            lblTitleCountOfContributorWorks.Text = ""
            cmdMoreContributor.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Runs sqlstr and turns each row into a list item whose type depends on which list box was
    ''' passed. Titles are the exception and are stored in the Titles array.
    ''' </summary>
    Private Sub Gather(ByRef lstbx As ListBox, ByVal sqlstr As String)

        Dim size As Short
        Dim counter As Integer
        Try
            ' BeginUpdate suspends redrawing while many items are added. EndUpdate is called on
            ' both the success and the error path, so the box never stays frozen.
            lstbx.BeginUpdate()
            ' rsGather is a form-level field, so the last recordset read stays reachable after
            ' this method returns.
            rsGather = GetRS(sqlstr, cnstring)

            lstbx.Items.Clear()
            ' size is the number of records per progress step; for example, 10,000 titles give
            ' 10000 \ 50 = 200, so the bar gains one point every 200 rows.
            size = rsGather.RecordCount \ 50
            ' The loop relies on RecordCount giving the real row count, since it also sizes the
            ' Titles array and the progress steps.
            For counter = 0 To rsGather.RecordCount - 1
                ' The item type is chosen by the control's name. A list box with any other name
                ' receives no items, though every record is still walked.
                Select Case lstbx.Name
                    Case "lstbxSubject"
                        ' Catalogs built by older versions store doubled apostrophes; they are
                        ' shown single, so O''Brien is displayed as O'Brien.
                        lstbx.Items.Add(New ListItemSubject(rsGather.Fields("PG_SubjectID").Value, rsGather.Fields("PG_Subject").Value.replace("''", "'")))
                    Case "lstbxCreator"
                        lstbx.Items.Add(New ListItemCreator( _
                        rsGather.Fields("PG_CreatorID").Value, rsGather.Fields("PG_Creator_StoredName").Value, rsGather.Fields("PG_Creator_LName").Value, rsGather.Fields("PG_Creator_NormalizedName").Value.replace("''", "'"), _
                        rsGather.Fields("PG_Creator_ExpandedInitials").Value, rsGather.Fields("PG_Creator_BirthYear").Value, rsGather.Fields("PG_Creator_DeathYear").Value))
                    Case "lstbxContributor"
                        lstbx.Items.Add(New ListItemContributor( _
                        rsGather.Fields("PG_ContributorID").Value, rsGather.Fields("PG_Contributor_StoredName").Value, rsGather.Fields("PG_Contributor_LName").Value, rsGather.Fields("PG_Contributor_NormalizedName").Value.replace("''", "'"), _
                        rsGather.Fields("PG_Contributor_Role").Value, rsGather.Fields("PG_Contributor_ExpandedInitials").Value, _
                        rsGather.Fields("PG_Contributor_BirthYear").Value, rsGather.Fields("PG_Contributor_DeathYear").Value))
                    ' Titles are written into the Titles array and are not added to lstbxTitle,
                    ' which this method leaves cleared.
                    Case "lstbxTitle"
                        Array.Resize(Titles, rsGather.RecordCount)
                        ' With fewer than 50 records, size is 0, and the size > 0 check avoids a
                        ' Mod by zero, which would throw.
                        If size > 0 AndAlso counter Mod size = 0 Then
                            ' BuildInterface sets the bar to 50 before titles load. The 99 cap
                            ' stops it there, whereas the 50 steps from a large table would
                            ' otherwise push it to 100 or more.
                            If progbarLoading.Value < 99 Then
                                progbarLoading.Value = progbarLoading.Value + 1 'increment progress bar if we have done a chunk of records
                            End If
                        End If
                        ' Text fields get the same apostrophe cleanup as the other lists. Created
                        ' is cast to Date, while publisher, language and rights are passed as
                        ' stored.
                        Titles(counter) = New ListItemTitle(rsGather.Fields("PG_EtextID").Value, rsGather.Fields("PG_Title").Value.replace("''", "'"), rsGather.Fields("PG_Description").Value.replace("''", "'"), rsGather.Fields("PG_TOC").Value.replace("''", "'"), rsGather.Fields("PG_Publisher").Value, CType(rsGather.Fields("PG_Created").Value, Date), rsGather.Fields("PG_Language").Value, _
                        rsGather.Fields("PG_FriendlyTitle").Value.replace("''", "'"), rsGather.Fields("PG_Alternative").Value.replace("''", "'"), rsGather.Fields("PG_Category").Value.replace("''", "'"), rsGather.Fields("PG_Rights").Value)
                End Select
                ' Advancing here, outside the Select, keeps the cursor in step with counter for
                ' every list type.
                rsGather.MoveNext()
            Next
            lstbx.EndUpdate()
        Catch ex As Exception
            ' The error is shown and swallowed, so BuildInterface goes on to the next table even
            ' when one load fails.
            lstbx.EndUpdate()
            MsgBox(ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Fills all catalog lists in turn while showing progress, then hides the loading panel and
    ''' hands control to the user.
    ''' </summary>
    Private Sub BuildInterface()
        Try
            ' Subjects, creators and contributors each set the bar to a fixed mark (10, 30, 50)
            ' and add a dot to the loading label after their Gather returns.
            Gather(Me.lstbxSubject, "Select * from SubjectTbl order by PG_Subject asc")
            progbarLoading.Value = 10
            lblLoading.Text = lblLoading.Text & "."
            Gather(Me.lstbxCreator, "Select * from CreatorTbl order by PG_Creator_LName asc")
            progbarLoading.Value = 30
            lblLoading.Text = lblLoading.Text & "."
            Gather(Me.lstbxContributor, "Select * from ContributorTbl order by PG_Contributor_LName asc")
            progbarLoading.Value = 50
            lblLoading.Text = lblLoading.Text & "."
            ' Titles get no fixed mark afterwards, because Gather itself advances the bar from 50
            ' while it reads them.
            Gather(Me.lstbxTitle, "Select * from eTextTBL order by PG_Title asc")
            lblLoading.Text = lblLoading.Text & "."
            ' The data repeater is loaded only after every list has been gathered.
            LoadDataRepeater("YOUR_PASSWORD")
        Catch ex As Exception
            ' Exceptions raised outside Gather land here and are shown. The Finally block still
            ' runs afterwards.
            MsgBox(ex.Message)
        Finally
            ' Runs on success and on failure alike, so the form is always unlocked once loading
            ' ends.
            pnlLoading.Visible = False
            For Each ctrl As Control In Me.Controls
                ' Every top-level control is enabled except one named Timer1.
                If ctrl.Name <> "Timer1" Then
                    ctrl.Enabled = True
                End If
            Next
            ' Focus goes to the search box so the user can type criteria straight away.
            tbSearchCriteria.Focus()
        End Try
    End Sub

End Class
