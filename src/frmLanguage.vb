''' <summary>
''' Lets the user pick books from standard and optional lists, each split into an Arabic and an
''' English ListView, and returns the chosen ids through Form1.ChosenBooks. Load fills each visible
''' list together with parallel Tags and Flag lists, so an item's index finds its id and flag. The
''' ItemChecked handlers gray out the other-language item with the same flag while one is checked,
''' and undo checks on grayed items. btnOK_Click validates the counts, writes the ids and closes.
''' FormClosing blocks any close until SelectionCount equals Form1.NumberOfAllowedBooks, so the
''' dialog cannot be dismissed without a valid selection.
''' </summary>
Public Class frmLanguage
    ''' <summary>
    ''' Written only by btnOK_Click and read by FormClosing; it stays 0 until OK is pressed, so
    ''' closing before then succeeds only when NumberOfAllowedBooks is 0.
    ''' </summary>
    Private SelectionCount As Integer
    ''' <summary>
    ''' Each index is set by the matching MouseDown, and by ItemChecked from e.Item, so that a check
    ''' toggled with the keyboard acts on its own item.
    ''' </summary>
    Dim myStandardClickedItemAra, myStandardClickedItemEng, myOptionalClickedItemAra, myOptionalClickedItemEng As Integer

    Private Sub frmLanguage_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer
        ' lang 0 goes to the Arabic lists and any other value to the English ones. Title, id and
        ' flag are added in the same pass, so index i in a visible list matches index i in its
        ' Tags and Flag lists, which btnOK_Click and the ItemChecked handlers rely on.
        For i = 0 To Form1.AllBooks2.standardModules.Count - 1
            If Form1.AllBooks2.standardModules(i).lang = 0 Then
                'Arabic
                myStandardAra.Items.Add(Form1.AllBooks2.standardModules(i).title)
                myStandardTagsAra.Items.Add(Form1.AllBooks2.standardModules(i).id)
                myStandardFlagAra.Items.Add(Form1.AllBooks2.standardModules(i).flag)
            Else
                'English
                myStandardEng.Items.Add(Form1.AllBooks2.standardModules(i).title)
                myStandardTagsEng.Items.Add(Form1.AllBooks2.standardModules(i).id)
                myStandardFlagEng.Items.Add(Form1.AllBooks2.standardModules(i).flag)
            End If

        Next
        ' When optionalCount is 0 the optional lists are never filled, and btnOK_Click then
        ' requires zero optional checks.
        If Form1.AllBooks2.optionalCount > 0 Then
            lblOptionalBooksAra.Text = "الكتب الاختيارية باللغة العربية (اختر  " & Form1.AllBooks2.optionalCount & ")"
            lblOptionalBooksEng.Text = "Optional Books in English (Select " & Form1.AllBooks2.optionalCount & ")"
            For i = 0 To Form1.AllBooks2.optionalModules.Count - 1
                If Form1.AllBooks2.optionalModules(i).lang = 0 Then
                    'Arabic
                    myOptionalAra.Items.Add(Form1.AllBooks2.optionalModules(i).title)
                    myOptionalTagsAra.Items.Add(Form1.AllBooks2.optionalModules(i).id)
                    myOptionalFlagAra.Items.Add(Form1.AllBooks2.optionalModules(i).flag)
                Else
                    'English
                    myOptionalEng.Items.Add(Form1.AllBooks2.optionalModules(i).title)
                    myOptionalTagsEng.Items.Add(Form1.AllBooks2.optionalModules(i).id)
                    myOptionalFlagEng.Items.Add(Form1.AllBooks2.optionalModules(i).flag)
                End If

            Next
        Else
            'No Optional Books: Hide all optional book boxes
            lblOptionalBooksAra.Visible = False
            myOptionalAra.Visible = False
            lblOptionalBooksEng.Visible = False
            myOptionalEng.Visible = False
            ' With the optional boxes hidden, the lower controls are restacked under the English
            ' standard list. For example, Top 100 and Height 200 put lblOneTimeEng at 325,
            ' lblOneTimeAra 2 pixels under it and btnOK 25 below that. The form then shrinks by
            ' the hidden list's height.
            lblOneTimeEng.Top = myStandardEng.Top + myStandardEng.Height + 25
            lblOneTimeAra.Top = lblOneTimeEng.Top + lblOneTimeEng.Height + 2
            btnOK.Top = lblOneTimeAra.Top + lblOneTimeAra.Height + 25
            Me.Height = Me.Height - myOptionalAra.Height
        End If
        ' Cleared here so the appends in btnOK_Click start from an empty string and the first id
        ' gets no leading comma.
        Form1.ChosenBooks = ""
    End Sub

    Private Sub frmLanguage_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Runs for every close, including the one from Me.Close in btnOK_Click; any count other
        ' than the required total keeps the dialog open.
        If SelectionCount <> Form1.NumberOfAllowedBooks Then
            e.Cancel = True
        End If
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        'Count Selections
        SelectionCount = 0
        For i = 0 To myStandardAra.Items.Count - 1
            If myStandardAra.Items(i).Checked = True Then
                SelectionCount = SelectionCount + 1
            End If
        Next
        For i = 0 To myStandardEng.Items.Count - 1
            If myStandardEng.Items(i).Checked = True Then
                SelectionCount = SelectionCount + 1
            End If
        Next

        'Check if number of selected books is correct
        Dim optionalSelectionCount As Integer
        optionalSelectionCount = 0
        For i = 0 To myOptionalAra.Items.Count - 1
            If myOptionalAra.Items(i).Checked = True Then
                optionalSelectionCount = optionalSelectionCount + 1
            End If
        Next
        For i = 0 To myOptionalEng.Items.Count - 1
            If myOptionalEng.Items(i).Checked = True Then
                optionalSelectionCount = optionalSelectionCount + 1
            End If
        Next
        ' Optional checks must equal optionalCount exactly across both languages combined. With
        ' optionalCount 2, one Arabic plus one English check passes, while three checks in any mix
        ' fail.
        If optionalSelectionCount <> Form1.AllBooks2.optionalCount Then
            MsgBox("الرجاء اختيار العدد الصحيح من الكتب الاختيارية" & vbCr & _
                   "Please select the correct number of optional books")
            ' The -1 makes FormClosing refuse to close after this message, even if the standard
            ' count alone happened to match.
            SelectionCount = -1
        Else
            'Optional selection counts are correct
            SelectionCount = SelectionCount + optionalSelectionCount
            'Check if total number of selected books is exactly the number required
            If SelectionCount <> Form1.NumberOfAllowedBooks Then
                MsgBox("الرجاء اختيار " & Form1.NumberOfAllowedBooks & " كتب بالتحديد" & vbCr & _
                       "Please select " & Form1.NumberOfAllowedBooks & " books exactly")
                'SelectionCount must be “wrong” so that the form (dialog) will not close (see the FormClosing event above)
            Else
                'All selected successfully, send std selections in Form1.ChosenBooks
                For i = 0 To myStandardAra.Items.Count - 1
                    ' Ids are joined in a fixed order: standard Arabic, standard English, optional
                    ' Arabic, optional English. A comma is added only once the string is
                    ' non-empty, so checked items with ids 3 and 7 give "3,7". Each id comes from
                    ' the Tags list at the same index as the checked item.
                    If myStandardAra.Items(i).Checked = True Then
                        If Form1.ChosenBooks <> "" Then Form1.ChosenBooks = Form1.ChosenBooks & ","
                        Form1.ChosenBooks = Form1.ChosenBooks & myStandardTagsAra.Items(i)
                    End If
                Next
                For i = 0 To myStandardEng.Items.Count - 1
                    If myStandardEng.Items(i).Checked = True Then
                        If Form1.ChosenBooks <> "" Then Form1.ChosenBooks = Form1.ChosenBooks & ","
                        Form1.ChosenBooks = Form1.ChosenBooks & myStandardTagsEng.Items(i)
                    End If
                Next
                ' Skipped when there are no optional books, since both optional lists are empty
                ' then.
                If Form1.AllBooks2.optionalCount > 0 Then
                    'Optional Ara
                    For i = 0 To myOptionalAra.Items.Count - 1
                        If myOptionalAra.Items(i).Checked = True Then
                            If Form1.ChosenBooks <> "" Then Form1.ChosenBooks = Form1.ChosenBooks & ","
                            Form1.ChosenBooks = Form1.ChosenBooks & myOptionalTagsAra.Items(i)
                        End If
                    Next
                    'Optional Eng
                    For i = 0 To myOptionalEng.Items.Count - 1
                        If myOptionalEng.Items(i).Checked = True Then
                            If Form1.ChosenBooks <> "" Then Form1.ChosenBooks = Form1.ChosenBooks & ","
                            Form1.ChosenBooks = Form1.ChosenBooks & myOptionalTagsEng.Items(i)
                        End If
                    Next
                End If
                ' SelectionCount now equals NumberOfAllowedBooks, so the FormClosing check lets
                ' this close go through.
                Me.Close()
            End If
        End If
    End Sub

    Private Sub myStandardAra_ItemChecked(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckedEventArgs) Handles myStandardAra.ItemChecked
        myStandardClickedItemAra = e.Item.Index
        ' Any exception raised in this block is swallowed, leaving colors and checks as they stood
        ' when it was thrown.
        Try
            ' A gray item has a checked counterpart in the English list, so a check on it is
            ' undone at once. Otherwise the first English standard item with an equal flag is
            ' grayed while this one is checked and turned black again when it is unchecked. Exit
            ' For means only one counterpart is ever updated.
            If myStandardAra.Items(myStandardClickedItemAra).ForeColor = Drawing.Color.Gray Then
                myStandardAra.Items(myStandardClickedItemAra).Checked = False
            Else
                For i = 0 To myStandardFlagEng.Items.Count - 1
                    If myStandardFlagEng.Items(i) = myStandardFlagAra.Items(myStandardClickedItemAra) Then
                        If myStandardAra.Items(myStandardClickedItemAra).Checked Then
                            myStandardEng.Items(i).ForeColor = Drawing.Color.Gray

                        Else
                            myStandardEng.Items(i).ForeColor = Drawing.Color.Black
                        End If
                        Exit For
                    End If
                Next
            End If
            lblSelectBooksAra.Focus()
        Catch ex As Exception
        End Try

    End Sub

    Private Sub myStandardAra_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles myStandardAra.MouseDown
        Try
            ' A click on empty space leaves info.Item as Nothing, so reading Index throws and the
            ' catch keeps the previous index.
            Dim info = Me.myStandardAra.HitTest(e.X, e.Y)
            myStandardClickedItemAra = info.Item.Index
        Catch ex As Exception
        End Try
    End Sub

    Private Sub myStandardEng_ItemChecked(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckedEventArgs) Handles myStandardEng.ItemChecked
        myStandardClickedItemEng = e.Item.Index
        Try
            ' Mirror of the Arabic handler: a gray English item is unchecked, and otherwise the
            ' first Arabic standard item with a matching flag is grayed or restored.
            If myStandardEng.Items(myStandardClickedItemEng).ForeColor = Drawing.Color.Gray Then
                myStandardEng.Items(myStandardClickedItemEng).Checked = False
            Else
                For i = 0 To myStandardFlagAra.Items.Count - 1
                    If myStandardFlagAra.Items(i) = myStandardFlagEng.Items(myStandardClickedItemEng) Then
                        If myStandardEng.Items(myStandardClickedItemEng).Checked Then
                            myStandardAra.Items(i).ForeColor = Drawing.Color.Gray

                        Else
                            myStandardAra.Items(i).ForeColor = Drawing.Color.Black
                        End If
                        Exit For
                    End If
                Next
            End If
            lblSelectBooksAra.Focus()
        Catch ex As Exception
        End Try

    End Sub

    Private Sub myStandardEng_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles myStandardEng.MouseDown
        Try
            ' Same hit test as the Arabic standard list; a click outside any item keeps the old
            ' index.
            Dim info = Me.myStandardEng.HitTest(e.X, e.Y)
            myStandardClickedItemEng = info.Item.Index
        Catch ex As Exception
        End Try
    End Sub

    Private Sub myOptionalAra_ItemChecked(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckedEventArgs) Handles myOptionalAra.ItemChecked
        myOptionalClickedItemAra = e.Item.Index
        Try
            ' Same rule as the standard lists but confined to the optional pair. A flag shared
            ' between a standard and an optional item therefore has no effect on either.
            If myOptionalAra.Items(myOptionalClickedItemAra).ForeColor = Drawing.Color.Gray Then
                myOptionalAra.Items(myOptionalClickedItemAra).Checked = False
            Else
                For i = 0 To myOptionalFlagEng.Items.Count - 1
                    If myOptionalFlagEng.Items(i) = myOptionalFlagAra.Items(myOptionalClickedItemAra) Then
                        If myOptionalAra.Items(myOptionalClickedItemAra).Checked Then
                            myOptionalEng.Items(i).ForeColor = Drawing.Color.Gray
                        Else
                            myOptionalEng.Items(i).ForeColor = Drawing.Color.Black
                        End If
                        Exit For
                    End If
                Next
            End If
            lblSelectBooksAra.Focus()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub myOptionalAra_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles myOptionalAra.MouseDown
        Try
            ' A click outside any item throws on Index and leaves the stored optional Arabic index
            ' unchanged.
            Dim info = Me.myOptionalAra.HitTest(e.X, e.Y)
            myOptionalClickedItemAra = info.Item.Index
        Catch ex As Exception
        End Try
    End Sub

    Private Sub myOptionalEng_ItemChecked(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckedEventArgs) Handles myOptionalEng.ItemChecked
        myOptionalClickedItemEng = e.Item.Index
        Try
            ' Optional counterpart of the English standard handler: a check on a grayed item is
            ' undone, and otherwise the first optional Arabic item with a matching flag changes
            ' color.
            If myOptionalEng.Items(myOptionalClickedItemEng).ForeColor = Drawing.Color.Gray Then
                myOptionalEng.Items(myOptionalClickedItemEng).Checked = False
            Else
                For i = 0 To myOptionalFlagAra.Items.Count - 1
                    If myOptionalFlagAra.Items(i) = myOptionalFlagEng.Items(myOptionalClickedItemEng) Then
                        If myOptionalEng.Items(myOptionalClickedItemEng).Checked Then
                            myOptionalAra.Items(i).ForeColor = Drawing.Color.Gray
                        Else
                            myOptionalAra.Items(i).ForeColor = Drawing.Color.Black
                        End If
                        Exit For
                    End If
                Next
            End If
            lblSelectBooksAra.Focus()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub myOptionalEng_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles myOptionalEng.MouseDown
        Try
            ' As with the other lists, a click outside any item keeps the stored index.
            Dim info = Me.myOptionalEng.HitTest(e.X, e.Y)
            myOptionalClickedItemEng = info.Item.Index
        Catch ex As Exception
        End Try
    End Sub

End Class
