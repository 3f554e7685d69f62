''' <summary>
''' Applies a fixed look to DataGridView controls, turns exceptions into short user messages, opens
''' a help window, and recolors grids and text boxes when focus changes. The three setup subs share
''' most settings. Each turns off adding, deleting and resizing of rows, styles cells and headers,
''' reads the Theme setting and then sizes the grid. The first uses fixed 23 px rows and takes its
''' size from a table keyed by line_number. The second lets rows auto size from a 25 px template and
''' has its own table. The third computes the height from the row template. Each GotFocus/LostFocus
''' pair sets two colors that its partner sets back.
''' </summary>
Module ModuleDatagridview

    ''' <summary>
    ''' Enable Datagrid view properties to DEFAULT
    ''' </summary>
    Public Sub Set_DataGridview_Properties(ByVal dgv As DataGridView, ByVal line_number As Integer, ByVal read_only As Boolean, ByVal column_auto_size As Boolean)

        ' All settings go onto the grid that is passed in, and nothing is returned, so a null dgv
        ' throws at the first assignment.
        With dgv
            ' With adding off the grid shows no blank new row, so the rows on screen and the
            ' height table below count only data rows.
            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = False


            .BackgroundColor = Color.WhiteSmoke
            .BorderStyle = BorderStyle.None

            ' Only DEFAULT gives alternating rows a white back color. Combined with the WhiteSmoke
            ' row color set further down, DEFAULT grids stripe white and WhiteSmoke, while the
            ' other themes leave the alternating style as it was.
            Select Case My.Settings.Theme
                Case "DEFAULT"
                    .AlternatingRowsDefaultCellStyle.BackColor = Color.White
                Case "GHOST", "DIM GRAY", "GRAY"
            End Select

            .CellBorderStyle = DataGridViewCellBorderStyle.None
            ' Yellow selection with black text is the focused look. ColumnHeaderColor_LostFocus
            ' swaps it for DarkGray/White, and ColumnHeaderColor_GotFocus puts these values back.
            .DefaultCellStyle.SelectionBackColor = Color.Yellow
            .DefaultCellStyle.SelectionForeColor = Color.Black
            .DefaultCellStyle.Font = New Font("Microsoft Sans Serif", 8, FontStyle.Regular)
            .DefaultCellStyle.ForeColor = Color.Black

            .GridColor = Color.LightGray


            Select Case My.Settings.Theme
                Case "DEFAULT"

                Case "GHOST", "DIM GRAY", "GRAY"

            End Select

            ' AllCells sizes each column to its widest cell, header included, while None keeps
            ' whatever widths the columns already have.
            If column_auto_size = True Then
                .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
            Else
                .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None
            End If

            ' Header height follows its content, that is, the header font plus the 4 px padding
            ' above and below set a few lines down.
            .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
            .ColumnHeadersDefaultCellStyle.BackColor = Color.White
            .ColumnHeadersDefaultCellStyle.ForeColor = Color.Black
            .ColumnHeadersDefaultCellStyle.Padding = New System.Windows.Forms.Padding(0, 4, 0, 4)


            .ColumnHeadersDefaultCellStyle.Font = New Font("Microsoft Sans Serif", 8.25, FontStyle.Regular)
            .ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.Single
            .ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter


            ' Row header width is locked at its current value, because this sub sets no
            ' RowHeadersWidth.
            .RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing
            .RowHeadersDefaultCellStyle.BackColor = Color.White
            .RowHeadersDefaultCellStyle.ForeColor = Color.DimGray
            .RowHeadersDefaultCellStyle.SelectionBackColor = Color.White
            .RowHeadersDefaultCellStyle.SelectionForeColor = Color.Green
            .RowHeadersBorderStyle = DataGridViewHeaderBorderStyle.Single


            ' Rows can be neither resized nor auto sized, so they keep the 23 px template height;
            ' the template applies to rows added after this call, not to rows already present.
            .AllowUserToResizeRows = False
            .AllowUserToResizeColumns = False
            .AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.None
            .RowTemplate.Height = 23

            ' Every listed theme gives rows the same WhiteSmoke back color, and a theme value not
            ' listed leaves the row color unchanged.
            Select Case My.Settings.Theme
                Case "DEFAULT"
                    .RowsDefaultCellStyle.BackColor = Color.WhiteSmoke
                Case "GHOST"
                    .RowsDefaultCellStyle.BackColor = Color.WhiteSmoke
                Case "DIM GRAY"
                    .RowsDefaultCellStyle.BackColor = Color.WhiteSmoke
                Case "GRAY"
                    .RowsDefaultCellStyle.BackColor = Color.WhiteSmoke
            End Select


            ' SelectionMode ends up CellSelect for either value of read_only; read_only itself
            ' only decides ReadOnly below.
            If read_only = True Then
                .SelectionMode = DataGridViewSelectionMode.CellSelect
            Else
                .SelectionMode = DataGridViewSelectionMode.CellSelect
            End If


            ' Visual styles must be off for headers, otherwise the system theme draws them and the
            ' header colors set above do not show.
            .EnableHeadersVisualStyles = False

            If read_only = True Then
                .ReadOnly = True
            Else
                .ReadOnly = False
            End If
            .Margin = New System.Windows.Forms.Padding(6, 3, 6, 3)

            ' line_number picks a fixed size from this table; for example, 6 gives 950 by 155, the
            ' only width other than 1000. Values with no Size assignment, such as 3, 4, 10, 12 or
            ' 13, leave the grid's current Size as it is.
            Select Case line_number
                Case 1
                    .Size = New Size(1000, 49)
                Case 2
                    'Customer Details Form 
                    .Size = New Size(1000, 72)
                Case 5
                    'Auto Forms 5/70,63,100 ...add 19 every per 1 new row insert
                    .Size = New Size(1000, 140)
                    'Document Type Form
                Case 6
                    .Size = New Size(950, 155)
                Case 7
                    .Size = New Size(1000, 188)
                Case 8
                    .Size = New Size(1000, 185)
                Case 9
                    .Size = New Size(1000, 205)
                Case 10

                Case 11
                    'GRV Form Only
                    .Size = New Size(1000, 270)
                Case 14
                    .Size = New Size(1000, 300)
            End Select


            ' Anchoring left and right stretches the grid with its parent, so 1000 px is only the
            ' starting width. Dock must be None for Anchor to take effect.
            .Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
            .Dock = DockStyle.None
            ' StandardTab makes Tab move focus to the next control instead of to the next cell,
            ' and MultiSelect allows several cells to be selected at once.
            .StandardTab = True
            .MultiSelect = True


        End With
    End Sub

    ''' <summary>
    ''' Enable Datagrid view properties to DEFAULT AutoHeight
    ''' </summary>
    Public Sub Set_DataGridview_Properties2(ByVal dgv As DataGridView, ByVal line_number As Integer, ByVal read_only As Boolean, ByVal column_auto_size As Boolean)

        ' Differs from the first setup sub as follows: no alternating row color, an 8 pt header
        ' font instead of 8.25, 30 px row headers, rows auto sized from a 25 px template,
        ' MultiSelect left untouched, and different heights for line_number 5 (142) and 10 (257).
        With dgv
            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = False


            .BackgroundColor = Color.WhiteSmoke
            .BorderStyle = BorderStyle.None


            Select Case My.Settings.Theme
                Case "DEFAULT"

                Case "GHOST", "DIM GRAY", "GRAY"

            End Select

            .CellBorderStyle = DataGridViewCellBorderStyle.None
            .DefaultCellStyle.SelectionBackColor = Color.Yellow
            .DefaultCellStyle.SelectionForeColor = Color.Black
            .DefaultCellStyle.Font = New Font("Microsoft Sans Serif", 8, FontStyle.Regular)
            .DefaultCellStyle.ForeColor = Color.Black

            .GridColor = Color.LightGray


            Select Case My.Settings.Theme
                Case "DEFAULT"

                Case "GHOST", "DIM GRAY", "GRAY"

            End Select

            If column_auto_size = True Then
                .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
            Else
                .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None
            End If

            .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize


            .ColumnHeadersDefaultCellStyle.BackColor = Color.White
            .ColumnHeadersDefaultCellStyle.ForeColor = Color.Black
            .ColumnHeadersDefaultCellStyle.Padding = New System.Windows.Forms.Padding(0, 4, 0, 4)

            'with different font style and boarder
            .ColumnHeadersDefaultCellStyle.Font = New Font("Microsoft Sans Serif", 8, FontStyle.Regular)
            .ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.Single
            .ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter


            .RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing
            .RowHeadersDefaultCellStyle.BackColor = Color.White
            .RowHeadersDefaultCellStyle.ForeColor = Color.DimGray
            .RowHeadersDefaultCellStyle.SelectionBackColor = Color.White
            .RowHeadersDefaultCellStyle.SelectionForeColor = Color.Green
            .RowHeadersBorderStyle = DataGridViewHeaderBorderStyle.Single
            ' The width is set after resizing is disabled, so the 30 px value stays in place and
            ' cannot be dragged.
            .RowHeadersWidth = 30

            .AllowUserToResizeRows = False
            .AllowUserToResizeColumns = False
            ' DisplayedCells lets visible rows grow taller than the 25 px template when their
            ' content needs it, while the grid's own height below stays fixed.
            .AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.DisplayedCells
            .RowTemplate.Height = 25

            Select Case My.Settings.Theme
                Case "DEFAULT"
                    .RowsDefaultCellStyle.BackColor = Color.WhiteSmoke
                Case "GHOST"
                    .RowsDefaultCellStyle.BackColor = Color.WhiteSmoke
                Case "DIM GRAY"
                    .RowsDefaultCellStyle.BackColor = Color.WhiteSmoke
                Case "GRAY"
                    .RowsDefaultCellStyle.BackColor = Color.WhiteSmoke
            End Select

            If read_only = True Then
                .SelectionMode = DataGridViewSelectionMode.CellSelect
            Else
                .SelectionMode = DataGridViewSelectionMode.CellSelect
            End If

            .EnableHeadersVisualStyles = False

            If read_only = True Then
                .ReadOnly = True
            Else
                .ReadOnly = False
            End If
            .Margin = New System.Windows.Forms.Padding(6, 3, 6, 3)

            ' Same lookup as the first sub except 5 gives 142 and 10 gives 257 px; values with no
            ' case keep the current Size.
            Select Case line_number
                Case 1
                    .Size = New Size(1000, 49)
                Case 2
                    'Customer Details Form 
                    .Size = New Size(1000, 72)
                Case 5
                    'Auto Forms 5/70,63,100 ...add 19 every per 1 new row insert
                    .Size = New Size(1000, 142)
                    'Document Type Form
                Case 6
                    .Size = New Size(950, 155)
                Case 7
                    .Size = New Size(1000, 188)
                Case 8
                    .Size = New Size(1000, 185)
                Case 9
                    .Size = New Size(1000, 205)
                    'Purchase Order,Sales Pro Forma Invoice,Sales Delivery,Sales Invoice
                Case 10
                    .Size = New Size(1000, 257)
                Case 11
                    'GRV Form Only
                    .Size = New Size(1000, 270)
                Case 14
                    .Size = New Size(1000, 300)
            End Select


            .Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
            .Dock = DockStyle.None
            .StandardTab = True

        End With


    End Sub


    ''' <summary>
    ''' Enable Datagrid view properties to DEFAULT AutoHeight
    ''' </summary>
    Public Sub Set_DataGridview_Properties3(ByVal dgv As DataGridView, ByVal line_number As Integer, ByVal read_only As Boolean, ByVal column_auto_size As Boolean)


        ' Follows the second sub's settings, except that row headers are 20 px, the row template
        ' height is left as the caller set it, and the height is computed rather than looked up.
        With dgv
            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = False


            .BackgroundColor = Color.WhiteSmoke
            .BorderStyle = BorderStyle.None

            Select Case My.Settings.Theme
                Case "DEFAULT"

                Case "GHOST", "DIM GRAY", "GRAY"

            End Select

            .CellBorderStyle = DataGridViewCellBorderStyle.None
            .DefaultCellStyle.SelectionBackColor = Color.Yellow
            .DefaultCellStyle.SelectionForeColor = Color.Black
            .DefaultCellStyle.Font = New Font("Microsoft Sans Serif", 8, FontStyle.Regular)
            .DefaultCellStyle.ForeColor = Color.Black

            .GridColor = Color.LightGray

            Select Case My.Settings.Theme
                Case "DEFAULT"

                Case "GHOST", "DIM GRAY", "GRAY"

            End Select

            If column_auto_size = True Then
                .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
            Else
                .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None
            End If

            .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize


            .ColumnHeadersDefaultCellStyle.BackColor = Color.White
            .ColumnHeadersDefaultCellStyle.ForeColor = Color.Black
            .ColumnHeadersDefaultCellStyle.Padding = New System.Windows.Forms.Padding(0, 4, 0, 4)

            'with different font style and boarder
            .ColumnHeadersDefaultCellStyle.Font = New Font("Microsoft Sans Serif", 8, FontStyle.Regular)
            .ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.Single
            .ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

            .RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing
            .RowHeadersDefaultCellStyle.BackColor = Color.White
            .RowHeadersDefaultCellStyle.ForeColor = Color.DimGray
            .RowHeadersDefaultCellStyle.SelectionBackColor = Color.White
            .RowHeadersDefaultCellStyle.SelectionForeColor = Color.Green
            .RowHeadersBorderStyle = DataGridViewHeaderBorderStyle.Single
            ' Row headers here are 20 px, 10 px narrower than in the second setup sub.
            .RowHeadersWidth = 20

            .AllowUserToResizeRows = False
            .AllowUserToResizeColumns = False
            .AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.DisplayedCells

            Select Case My.Settings.Theme
                Case "DEFAULT"
                    .RowsDefaultCellStyle.BackColor = Color.WhiteSmoke
                Case "GHOST"
                    .RowsDefaultCellStyle.BackColor = Color.WhiteSmoke
                Case "DIM GRAY"
                    .RowsDefaultCellStyle.BackColor = Color.WhiteSmoke
                Case "GRAY"
                    .RowsDefaultCellStyle.BackColor = Color.WhiteSmoke
            End Select

            If read_only = True Then
                .SelectionMode = DataGridViewSelectionMode.CellSelect
            Else
                .SelectionMode = DataGridViewSelectionMode.CellSelect
            End If


            .EnableHeadersVisualStyles = False

            If read_only = True Then
                .ReadOnly = True
            Else
                .ReadOnly = False
            End If
            .Margin = New System.Windows.Forms.Padding(6, 3, 6, 3)

            ' RowTemplate.Height is not set in this sub, so the caller's template height is used
            ' as is. One slot more than line_number is left for the header. Example: template 25,
            ' line_number 4 gives 26 * 5 = 130 px; line_number 0 gives one slot.
            .Size = New Size(1000, (.RowTemplate.Height + 1) * (line_number + 1))


            .Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
            .Dock = DockStyle.None
            .StandardTab = True

        End With


    End Sub

    Public Sub ShortCutKeys()
        ' Only one Short-Cut Keys window is kept among the MDI children: if one is open it is
        ' brought to the front and the sub returns. The match is on the exact window Text, so it
        ' must equal the title assigned below.
        For Each my_form As Form In MDIParent1.MdiChildren
            If my_form.Text = "Short-Cut Keys" Then
                my_form.BringToFront()
                Exit Sub
            End If
        Next

        Dim frmHelp As New frmHelp
        ' The page path is built from the application's startup folder, so the HTML file must sit
        ' in that folder tree beside the executable.
        frmHelp.url_wp = Application.StartupPath & "\Citrus SL Quick Reference\Short-Cut Keys\Short-Cut_Keys.html"
        frmHelp.Text = "Short-Cut Keys"
        frmHelp.MdiParent = MDIParent1
        frmHelp.Show()
        ' Focus goes first to the form and then to WebBrowser1, so key presses reach the page
        ' straight away.
        frmHelp.Focus()
        frmHelp.WebBrowser1.Focus()
    End Sub

    ''' <summary>
    ''' Matches the exception Message against wildcard patterns with Like. Checks run top to bottom
    ''' and the first match wins, so a message containing both Column and Duplicate yields the
    ''' column text. An unmatched message is returned unchanged, and a null ex throws at the first
    ''' test.
    ''' </summary>
    Public Function ErrorMessage(ByVal ex As Exception) As String

        Dim CustomMessage As String = ""

        If ex.Message Like "*Column*" Then
            CustomMessage = "Column(s) cannot be empty."

        ElseIf ex.Message Like "*Duplicate*" Then
            CustomMessage = "Duplicate entry. Try again."

        ElseIf ex.Message Like "*Out of range*" Then
            CustomMessage = "Out of range. Try again."

        ElseIf ex.Message Like "*Cannot delete*" Then
            CustomMessage = "Cannot delete this item." & vbNewLine & _
            "Please remove links to other document(s) first."

        ElseIf ex.Message Like "*Procedure or function*" Then
            CustomMessage = "Stored Procedure was not found."

        ElseIf ex.Message Like "*Authentication to host*" Then
            CustomMessage = "Connection failed. Invalid Username/Password."
        Else
            CustomMessage = ex.Message

        End If

        Return CustomMessage
    End Function

    ''' <summary>
    ''' Restores the yellow/black selection colors that the setup subs apply when the grid regains
    ''' focus.
    ''' </summary>
    Public Sub ColumnHeaderColor_GotFocus(ByVal dgv As DataGridView)
        With dgv
            .DefaultCellStyle.SelectionBackColor = Color.Yellow
            .DefaultCellStyle.SelectionForeColor = Color.Black
        End With
    End Sub

    ''' <summary>
    ''' Dims the selection to DarkGray with white text, so the selected cells stay visible but look
    ''' inactive while another control has focus.
    ''' </summary>
    Public Sub ColumnHeaderColor_LostFocus(ByVal dgv As DataGridView)
        With dgv
            .DefaultCellStyle.SelectionBackColor = Color.DarkGray
            .DefaultCellStyle.SelectionForeColor = Color.White
        End With
    End Sub

    ''' <summary>
    ''' Green text marks the focused text box, and the LostFocus partner sets it back to black; the
    ''' back color is white in both cases.
    ''' </summary>
    Public Sub ExplanationColor_GotFocus(ByVal txtbox As TextBox)
        With txtbox
            .BackColor = Color.White
            .ForeColor = Color.Green
        End With
    End Sub

    Public Sub ExplanationColor_LostFocus(ByVal txtbox As TextBox)
        With txtbox
            .BackColor = Color.White
            .ForeColor = Color.Black
        End With
    End Sub

End Module
