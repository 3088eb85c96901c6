''' <summary>
''' Lets the user edit three grid colours and three frame-skip counts, keeping the live values in
''' shared fields. On load the fields are copied into the preview panels and skip controls. The
''' select and reset handlers change only those controls, so nothing takes effect until Save. Save
''' writes each value to its own file in the settings folder beside the application and updates the
''' matching field only after that write succeeds. It rebuilds the grid or selection images in Main
''' where needed, then calls Main to apply the frame skips and closes.
''' </summary>
Public Class Preferences
    Public Shared Pref_GridBackgroundColor As Color = Color.Gray
    Public Shared Pref_GridForegroundColor As Color = Color.Black
    Public Shared Pref_GridSelectionColor As Color = Color.WhiteSmoke
    Public Shared Pref_FrameSkip20 As Integer = 0
    Public Shared Pref_FrameSkip40 As Integer = 0
    Public Shared Pref_FrameSkip80 As Integer = 0

    ''' <summary>
    ''' Reset only recolours the preview; the shared colour and its file stay unchanged until Save.
    ''' </summary>
    Private Sub BCOTG_ResetButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BCOTG_ResetButton.Click
        BCOTG_preview.BackColor = Color.Gray
    End Sub

    Private Sub FCOTG_ResetButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FCOTG_ResetButton.Click
        FCOTG_preview.BackColor = Color.Black
    End Sub

    Private Sub SCOTG_ResetButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SCOTG_ResetButton.Click
        SCOTG_preview.BackColor = Color.WhiteSmoke
    End Sub

    Private Sub BCOTG_SelectButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BCOTG_SelectButton.Click
        ' The dialog is not seeded with the preview colour, and cancelling it leaves the preview
        ' as it was.
        Dim CD As New ColorDialog
        If (CD.ShowDialog = Windows.Forms.DialogResult.OK) Then
            BCOTG_preview.BackColor = CD.Color
        End If
    End Sub

    Private Sub FCOTG_SelectButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FCOTG_SelectButton.Click
        Dim CD As New ColorDialog
        If (CD.ShowDialog = Windows.Forms.DialogResult.OK) Then
            FCOTG_preview.BackColor = CD.Color
        End If
    End Sub

    Private Sub SCOTG_SelectButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SCOTG_SelectButton.Click
        Dim CD As New ColorDialog
        If (CD.ShowDialog = Windows.Forms.DialogResult.OK) Then
            SCOTG_preview.BackColor = CD.Color
        End If
    End Sub

    Private Sub SaveButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveButton.Click
        ' Each setting has its own Try, so one failed write shows a message and the rest are still
        ' attempted. Each field is assigned after its write, so on failure it keeps its old value.
        ' Colours are stored as signed ARGB integer text; opaque black, for example, becomes
        ' -16777216.
        Try
            IO.File.WriteAllText(My.Application.Info.DirectoryPath & "\settings\pref_gridbackgroundcolor.cfg", BCOTG_preview.BackColor.ToArgb.ToString, System.Text.Encoding.Default)
            Pref_GridBackgroundColor = BCOTG_preview.BackColor
        Catch ex As Exception
            MsgBox("Unable to save all settings!" & vbNewLine & ex.Message, MsgBoxStyle.Exclamation)
        End Try
        Try
            IO.File.WriteAllText(My.Application.Info.DirectoryPath & "\settings\pref_gridforegroundcolor.cfg", FCOTG_preview.BackColor.ToArgb.ToString, System.Text.Encoding.Default)
            ' The comparison runs before the assignment, so both grid images, with and without
            ' IDs, are rebuilt only when the foreground colour really changed.
            If (Pref_GridForegroundColor <> FCOTG_preview.BackColor) Then
                Pref_GridForegroundColor = FCOTG_preview.BackColor
                Main.IMG_Grid = EditorResources.DrawGrid(False)
                Main.IMG_GridWithID = EditorResources.DrawGrid(True)
                ' Main's mouse-move handler is then fed a synthetic event with no buttons at (-1,
                ' -1).
                Main.Viewport_MouseMove(sender, New MouseEventArgs(Windows.Forms.MouseButtons.None, 0, -1, -1, 0))
            End If
            Pref_GridForegroundColor = FCOTG_preview.BackColor
        Catch ex As Exception
            MsgBox("Unable to save all settings!" & vbNewLine & ex.Message, MsgBoxStyle.Exclamation)
        End Try
        Try
            IO.File.WriteAllText(My.Application.Info.DirectoryPath & "\settings\pref_gridselectioncolor.cfg", SCOTG_preview.BackColor.ToArgb.ToString, System.Text.Encoding.Default)
            Pref_GridSelectionColor = SCOTG_preview.BackColor
            ' The selection image is rebuilt on every successful save, after the field is set,
            ' even when the colour is unchanged.
            Main.IMG_Cursor = EditorResources.CreateSelectionMapEditorBox()
        Catch ex As Exception
            MsgBox("Unable to save all settings!" & vbNewLine & ex.Message, MsgBoxStyle.Exclamation)
        End Try
        'End of grid settings
        Try
            IO.File.WriteAllText(My.Application.Info.DirectoryPath & "\settings\pref_gridbackgroundcolor.cfg", BCOTG_preview.BackColor.ToArgb.ToString, System.Text.Encoding.Default)
            Pref_GridBackgroundColor = BCOTG_preview.BackColor
        Catch ex As Exception
            MsgBox("Unable to save all settings!" & vbNewLine & ex.Message, MsgBoxStyle.Exclamation)
        End Try
        'Begin of performance settings
        Try
            ' A control value of 2 writes the text "2" and sets the field to 2.
            IO.File.WriteAllText(My.Application.Info.DirectoryPath & "\settings\pref_frameskip20.cfg", SkipOf20.Value.ToString, System.Text.Encoding.Default)
            Pref_FrameSkip20 = Convert.ToInt32(SkipOf20.Value)
        Catch ex As Exception
            MsgBox("Unable to save all settings!" & vbNewLine & ex.Message, MsgBoxStyle.Exclamation)
        End Try
        Try
            IO.File.WriteAllText(My.Application.Info.DirectoryPath & "\settings\pref_frameskip40.cfg", SkipOf40.Value.ToString, System.Text.Encoding.Default)
            Pref_FrameSkip40 = Convert.ToInt32(SkipOf40.Value)
        Catch ex As Exception
            MsgBox("Unable to save all settings!" & vbNewLine & ex.Message, MsgBoxStyle.Exclamation)
        End Try
        Try
            IO.File.WriteAllText(My.Application.Info.DirectoryPath & "\settings\pref_frameskip80.cfg", SkipOf80.Value.ToString, System.Text.Encoding.Default)
            Pref_FrameSkip80 = Convert.ToInt32(SkipOf80.Value)
        Catch ex As Exception
            MsgBox("Unable to save all settings!" & vbNewLine & ex.Message, MsgBoxStyle.Exclamation)
        End Try
        ' This runs after all the save attempts, whether or not any of them failed.
        Main.ChangeFrameSkip()
        Me.Close()
    End Sub

    Private Sub Peferences_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Because the controls are loaded from the live fields, a reopened dialog shows the
        ' current settings and drops any unsaved edits.
        BCOTG_preview.BackColor = Pref_GridBackgroundColor
        FCOTG_preview.BackColor = Pref_GridForegroundColor
        SCOTG_preview.BackColor = Pref_GridSelectionColor
        SkipOf20.Value = Pref_FrameSkip20
        SkipOf40.Value = Pref_FrameSkip40
        SkipOf80.Value = Pref_FrameSkip80
    End Sub

    Private Sub CancelButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelButton1.Click
        ' Edits lived only in the controls, so closing here leaves every shared field and file as
        ' it was.
        Me.Close()
    End Sub

    Private Sub ResetFrameSkip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResetFrameSkip.Click
        ' Zero matches the fields' initial value; like the colour resets, this is only applied on
        ' Save.
        SkipOf20.Value = 0
        SkipOf40.Value = 0
        SkipOf80.Value = 0
    End Sub

End Class
