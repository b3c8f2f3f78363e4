Imports System.Drawing
Imports System.Windows.Forms

''' <summary>
''' A message box whose buttons carry the caller's own texts.
''' </summary>
Public NotInheritable Class MyMsg

    ''' <summary>The icon shown beside the message (the Win32 MB_ICON values).</summary>
    Public Enum FlagType
        MB_ICONQUESTION = &H20
        Exclamation = &H30
    End Enum

    ''' <summary>Which button is the default one (the Win32 MB_DEFBUTTON values); they may be added to MB_APPLMODAL.</summary>
    Public Enum DefaultButton
        MB_APPLMODAL = 0
        DefaultButton2 = &H100
        MB_DEFBUTTON2 = &H100
        DefaultButton3 = &H200
        MB_DEFBUTTON3 = &H200
    End Enum

    Private Sub New()
    End Sub

    ''' <summary>
    ''' Shows prompt with up to three buttons; an empty or Nothing text leaves its button out. The
    ''' first button answers Yes, the second No and the third Cancel; closing the box, or
    ''' autoCloseSeconds passing when it is above 0, answers Cancel. With left and top both 0 the
    ''' box is centred on its owner (or the screen when owner is Nothing), otherwise it opens at
    ''' that screen position.
    ''' </summary>
    Public Shared Function XMsgBox(prompt As String, title As String, flag As FlagType, defaultButtonStyle As DefaultButton,
                                   left As Integer, top As Integer, button1 As String, button2 As String, button3 As String,
                                   owner As IWin32Window, autoCloseSeconds As Integer) As MsgBoxResult
        Dim texts As String() = {button1, button2, button3}
        Dim answers As MsgBoxResult() = {MsgBoxResult.Yes, MsgBoxResult.No, MsgBoxResult.Cancel}
        Dim defaultIndex As Integer = If((defaultButtonStyle And DefaultButton.MB_DEFBUTTON3) <> 0, 2, If((defaultButtonStyle And DefaultButton.MB_DEFBUTTON2) <> 0, 1, 0))

        Using box As New Form()
            box.Text = title
            box.FormBorderStyle = FormBorderStyle.FixedDialog
            box.MinimizeBox = False
            box.MaximizeBox = False
            box.ShowInTaskbar = False
            box.AutoSize = True
            box.AutoSizeMode = AutoSizeMode.GrowAndShrink
            box.Padding = New Padding(12)
            box.Tag = MsgBoxResult.Cancel

            Dim layout As New TableLayoutPanel With {.AutoSize = True, .ColumnCount = 2, .RowCount = 2}
            Dim picture As New PictureBox With {.Image = If(flag = FlagType.MB_ICONQUESTION, SystemIcons.Question, SystemIcons.Exclamation).ToBitmap(),
                                                .SizeMode = PictureBoxSizeMode.AutoSize, .Margin = New Padding(0, 0, 12, 12)}
            Dim message As New Label With {.Text = prompt, .AutoSize = True, .MaximumSize = New Size(420, 0), .Margin = New Padding(0, 0, 0, 12)}
            Dim buttons As New FlowLayoutPanel With {.AutoSize = True, .WrapContents = False, .FlowDirection = FlowDirection.LeftToRight, .Anchor = AnchorStyles.Right}
            layout.Controls.Add(picture, 0, 0)
            layout.Controls.Add(message, 1, 0)
            layout.Controls.Add(buttons, 1, 1)

            For index As Integer = 0 To texts.Length - 1
                If String.IsNullOrEmpty(texts(index)) Then Continue For
                Dim answer As MsgBoxResult = answers(index)
                Dim button As New Button With {.Text = texts(index), .AutoSize = True, .Name = "btnAnswer" & (index + 1)}
                AddHandler button.Click, Sub()
                                             box.Tag = answer
                                             box.DialogResult = DialogResult.OK
                                         End Sub
                buttons.Controls.Add(button)
                If index = defaultIndex OrElse box.AcceptButton Is Nothing Then box.AcceptButton = button
            Next
            box.Controls.Add(layout)

            If left = 0 AndAlso top = 0 Then
                box.StartPosition = If(owner Is Nothing, FormStartPosition.CenterScreen, FormStartPosition.CenterParent)
            Else
                box.StartPosition = FormStartPosition.Manual
                box.Location = New Point(left, top)
            End If

            Dim closer As Timer = Nothing
            If autoCloseSeconds > 0 Then
                closer = New Timer With {.Interval = autoCloseSeconds * 1000}
                AddHandler closer.Tick, Sub() box.Close()
                closer.Start()
            End If
            AddHandler box.Shown, Sub() CType(box.AcceptButton, Control)?.Focus()
            box.ShowDialog(owner)
            closer?.Dispose()
            Return CType(box.Tag, MsgBoxResult)
        End Using
    End Function

End Class
