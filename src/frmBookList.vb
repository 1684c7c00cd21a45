''' <summary>
''' One-time pick of exactly NumberOfAllowedBooks e-books. Each list view is backed by two hidden
''' CheckedListBoxes that hold the id and the flag at the same index as the visible title.
''' </summary>
Public Class frmBookList

    ''' <summary>
    ''' Set only by btnOK_Click and read by FormClosing. It stays 0 until OK is clicked, and a wrong
    ''' count left by OK keeps the window open.
    ''' </summary>
    Private SelectionCount As Integer
    Private Sub frmBookList_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' load Ara & Eng into different listboxes

        Dim i As Integer
        ' The three Adds per book must stay together and in this order, so that index i means the
        ' same book in the list view, the id list and the flag list. The OK and ItemChecked
        ' handlers rely on that.
        For i = 0 To Form1.AllBooks.Count - 1
            If Form1.AllBooks(i).lang = Form1.eLanguage.Arabic Then
                myLVAra.Items.Add(Form1.AllBooks(i).title)
                myIDsAra.Items.Add(Form1.AllBooks(i).id)
                myFlagsAra.Items.Add(Form1.AllBooks(i).flag)
            Else
                ' Every book whose language is not Arabic lands in the English lists.
                myLVEng.Items.Add(Form1.AllBooks(i).title)
                myIDsEng.Items.Add(Form1.AllBooks(i).id)
                myFlagsEng.Items.Add(Form1.AllBooks(i).flag)
            End If
        Next
        ' Cleared here because btnOK appends to it without clearing it first.
        Form1.ChosenBooks = ""

        ' so the novel practice of clicking on the check box in forms accepts the BLUE color
        ' only if the book was not already checked (Not CheckBoxes.Checked, gray)
        ' so as to prevent this case (which is an error)
        myAraClickedItem = -1
        myEngClickedItem = -1

    End Sub

    Private Sub frmBookList_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        ' Because this form is shown (not ShowDialog), closing causes all owned windows to be
        ' closed. This is not what we want. Answer is controlling this event with an event handler
        ' which cancels close if user did not select books

        If SelectionCount <> Form1.NumberOfAllowedBooks Then
            ' This covers every close path, including the title bar button. With an allowed count
            ' of zero the window closes without OK.
            e.Cancel = True
        End If

    End Sub

    Private Sub btnOK_Click(sender As System.Object, e As System.EventArgs) Handles btnOK.Click

        Dim i As Integer
        ' Reset before recounting, so repeated OK clicks do not add up.
        SelectionCount = 0
        ' ++++++++++ check Ara Checkboxes +++++++++++++++++++

        For i = 0 To myLVAra.Items.Count - 1
            If myLVAra.Items.Item(i).Checked = True Then SelectionCount += 1
        Next

        ' ++++++++++ check Eng Checkboxes +++++++++++++++++++
        For i = 0 To myLVEng.Items.Count - 1
            If myLVEng.Items.Item(i).Checked = True Then SelectionCount += 1
        Next

        ' An exact match is required, so both too few and too many are rejected.
        If SelectionCount <> Form1.NumberOfAllowedBooks Then
            MsgBox("الرجاء اختيار " & Form1.NumberOfAllowedBooks & " كتب بالتحديد" & vbCr & _
                    "Please select " & Form1.NumberOfAllowedBooks & " books exactly")
            ' no close
            Exit Sub   ' get out of the event
        End If

        ' ----------- if we are here, then user did select acceptable # of books, now we can collect
        ' all selected books into ChosenBooks

        ' ++++++++++ COLLECT ALL SELECTED BOOKS Ara Checkboxes +++++++++++++++++++
        For i = 0 To myLVAra.Items.Count - 1
            If myLVAra.Items.Item(i).Checked = True Then
                If Form1.ChosenBooks <> "" Then
                    Form1.ChosenBooks += ","
                End If
                ' Ids are joined with commas, Arabic first, then English, in list order. For
                ' example, checked Arabic id 3 and English id 7 give "3,7".
                Form1.ChosenBooks &= myIDsAra.Items.Item(i)
            End If
        Next


        ' ++++++++++ COLLECT ALL SELECTED BOOKS Eng Checkboxes +++++++++++++++++++
        For i = 0 To myLVEng.Items.Count - 1
            If myLVEng.Items.Item(i).Checked = True Then
                If Form1.ChosenBooks <> "" Then
                    Form1.ChosenBooks += ","
                End If
                Form1.ChosenBooks &= myIDsEng.Items.Item(i)
            End If
        Next

        ' The count now equals the allowed number, so FormClosing lets this close go through.
        Me.Close()

    End Sub

    ' the next few declarations and subs (myLVAra) are for processing the gray color state of the listview
    ' please refer to forms.designer and form1.vb
    Dim myAraClickedItem As Integer
    ''' <summary>
    ''' The item comes from e, also when the check is toggled with the keyboard.
    ''' </summary>
    Private Sub myLVAra_ItemChecked(sender As System.Object, e As System.Windows.Forms.ItemCheckedEventArgs) Handles myLVAra.ItemChecked
        myAraClickedItem = e.Item.Index
        With Me.myLVAra
            Try
                ' A gray item is the other edition of a book already checked in the English list,
                ' so its check is undone at once.
                If .Items.Item(myAraClickedItem).ForeColor = Color.Gray Then
                    .Items.Item(myAraClickedItem).Checked = False
                Else
                    Dim n As Integer
                    ' The counterpart is the first English book with an equal flag. n also indexes
                    ' myLVEng, which relies on the parallel load order.
                    For n = 0 To myFlagsEng.Items.Count - 1
                        If myFlagsEng.Items.Item(n) = myFlagsAra.Items.Item(myAraClickedItem) Then
                            ' now turn on/off the forecolor
                            If .Items.Item(myAraClickedItem).Checked Then
                                ' The counterpart is gray while this edition is checked and turns
                                ' black again when it is unchecked.
                                myLVEng.Items.Item(n).ForeColor = Color.Gray
                            Else
                                myLVEng.Items.Item(n).ForeColor = Color.Black
                            End If
                            Exit For
                        End If
                    Next
                End If
                Me.lblSelectBooksAra.Focus() ' use this control to confirm the mouseup operation
            Catch ex As Exception
                ' something wrong happened, event too fast? A: no, just too late, last user action
                ' happened + code execution, i.e. user thoughts are always slower than PC
                ' ignore exception and do nothing, user changes selection anyway

            End Try
        End With
    End Sub
    Private Sub myLVAra_ItemSelectionChanged(sender As System.Object, e As System.Windows.Forms.ListViewItemSelectionChangedEventArgs) Handles myLVAra.ItemSelectionChanged
        ' not using e, we need the following statement for VB not complain about "lblSelectBooksAra"
        ' being not focusable
        Me.lblSelectBooksAra.Focus()
    End Sub
    Private Sub myLVAra_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles myLVAra.MouseDown
        ' Remember this note from the help of the listview control of course if there is no
        ' gray forecolor then this "mouse click" code is not needed, but just read the note
        ' Note:  At least in the designer, MouseClick does not work as stated in this help:
        ' MouseClick, in contrast, lets you have access to the particular ListViewItem
        ' that the mouse is clicked on). A workaround is to track the last-selected item
        ' on a MouseMove event, which tracks any mouse movement on the listbox:

        Try
            Dim info As ListViewHitTestInfo = Me.myLVAra.HitTest(e.X, e.Y)
            ' HitTest on blank space returns no item. The resulting exception is swallowed and the
            ' previous index stays.
            myAraClickedItem = info.Item.Index
        Catch ex As Exception
            ' ignore exception and do nothing, user changes selection anyway

        End Try

    End Sub

    ' Same as above for the English listbox
    ' ========================================================================================================
    Dim myEngClickedItem As Integer

    Private Sub myLVEng_ItemChecked(sender As System.Object, e As System.Windows.Forms.ItemCheckedEventArgs) Handles myLVEng.ItemChecked
        ' e.Item is the item whose check changed, by a click or by the keyboard.
        myEngClickedItem = e.Item.Index
        With Me.myLVEng
            Try
                ' Same as the Arabic handler with the two lists swapped: a gray English item is
                ' the other edition of a checked Arabic book.
                If .Items.Item(myEngClickedItem).ForeColor = Color.Gray Then
                    .Items.Item(myEngClickedItem).Checked = False
                Else
                    Dim n As Integer
                    For n = 0 To myFlagsAra.Items.Count - 1
                        ' n indexes myLVAra as well, so the Arabic lists must stay parallel.
                        If myFlagsAra.Items.Item(n) = myFlagsEng.Items.Item(myEngClickedItem) Then
                            ' now turn on/off the forecolor
                            If .Items.Item(myEngClickedItem).Checked Then
                                myLVAra.Items.Item(n).ForeColor = Color.Gray
                            Else
                                myLVAra.Items.Item(n).ForeColor = Color.Black
                            End If
                            Exit For
                        End If
                    Next
                End If
                Me.lblSelectBooksAra.Focus() ' use this control to confirm the mouseup operation
            Catch ex As Exception
                ' something wrong happened, event too fast? A: no, just too late, last user action
                ' happened + code execution, i.e. user thoughts are always slower than PC
                ' ignore exception and do nothing, user changes selection anyway

            End Try
        End With
    End Sub
   Private Sub myLVEng_ItemSelectionChanged(sender As System.Object, e As System.Windows.Forms.ListViewItemSelectionChangedEventArgs) Handles myLVEng.ItemSelectionChanged
        ' not using e, we need the following statement for VB not complain about "lblSelectBooksAra"
        ' being not focusable
        lblSelectBooksAra.Focus()
    End Sub

   Private Sub myLVEng_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles myLVEng.MouseDown
        ' Remember this note from the help of the listview control of course if there is no
        ' gray forecolor then this "mouse click" code is not needed, but just read the note
        ' Note:  At least in the designer, MouseClick does not work as stated in this help:
        ' MouseClick, in contrast, lets you have access to the particular ListViewItem
        ' that the mouse is clicked on). A workaround is to track the last-selected item
        ' on a MouseMove event, which tracks any mouse movement on the listbox:

        Try
            Dim info As ListViewHitTestInfo = Me.myLVEng.HitTest(e.X, e.Y)
            ' A click on blank space leaves the last English index in place.
            myEngClickedItem = info.Item.Index
        Catch ex As Exception
            ' ignore exception and do nothing, user changes selection anyway

        End Try

    End Sub
End Class
