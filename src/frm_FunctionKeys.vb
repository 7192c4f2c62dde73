' Lets the user edit the captions and commands of the twelve function keys in a three-column grid
' of key label, caption and command. When the dialog is shown, each row is filled from the
' matching frmTerminalWindow cell: its Value holds a five-character key prefix plus the caption,
' and its Tag holds the command. Done writes the rows back to those cells, copies them into the
' FunctionKeys settings, saves and hides the dialog.
Imports Basler.ConfigSettings

Public Class frm_FunctionKeys

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        '
        'Add 12 rows, one for each of the F1..F12 buttons
        '
        dgvButtons.Rows.Add(12)
    End Sub

    '*************************************************************
    'Done button click.
    'Save the data in the grid, populate frmTerminalWindow()  and the settings file.
    '*************************************************************
    Private Sub cmdDone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDone.Click
        Dim cell As DataGridViewCell
        Dim i As Integer
        For i = 0 To 11
            cell = frmTerminalWindow(i)
            ' "F1= " is four characters, so PadLeft(5) gives " F1= ", while "F10= " stays as it
            ' is; every prefix is therefore exactly five characters long.
            Dim barecaption As String = ("F" & (i + 1).ToString & "= ").PadLeft(5)
            If dgvButtons.Rows(i).Cells(1).Value Is Nothing Then
                cell.Value = barecaption
            Else
                cell.Value = barecaption & dgvButtons.Rows(i).Cells(1).Value.ToString
            End If
            cell.Tag = dgvButtons.Rows(i).Cells(2).Value
            ' An empty Tag keeps the Tag.ToString call in the save loop below from running on
            ' Nothing.
            If cell.Tag Is Nothing Then cell.Tag = ""
        Next i

        Dim FK As UserSettings.FunctionKeysClass = UserSettings.Get.FunctionKeys
        Dim ky As String = ""
        For i = 0 To 11
            cell = frmTerminalWindow(i)
            ' Keys are zero-based, so F1 is stored as Caption0 and Command0, and the stored
            ' caption keeps its key prefix.
            ky = "Caption" & i.ToString
            If FK.ContainsKey(ky) Then
                FK(ky) = cell.Value.ToString
            Else
                FK.Add(ky, cell.Value.ToString)
            End If
            ky = "Command" & i.ToString
            If FK.ContainsKey(ky) Then
                FK(ky) = cell.Tag.ToString
            Else
                FK.Add(ky, cell.Tag.ToString)
            End If
        Next
        SaveUserConfiguration()
        Me.Hide()
    End Sub
    '*************************************************************
    'Dialog Box load
    '*************************************************************
    Private Sub frmFunctionKeys_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim barecaption As String
        For i = 0 To 11
            barecaption = ("F" & (i + 1).ToString & "= ").PadLeft(5)
            dgvButtons.Rows(i).Cells(0).Value = barecaption
        Next i

        ' Shading the label column in the grid colour sets it apart from the editable columns.
        dgvButtons.Columns(0).DefaultCellStyle.BackColor = dgvButtons.GridColor
    End Sub
    '*************************************************************
    'Dialog shown
    'Read the data from frmTerminalWindow()  and populate the display
    '*************************************************************
    Private Sub frmFunctionKeys_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Dim cell As DataGridViewCell
        For i = 0 To 11
            cell = frmTerminalWindow(i)
            ' Mid from position 6 drops the five-character prefix, so " F1= Help" shows as "Help".
            dgvButtons.Rows(i).Cells(1).Value = Mid(cell.Value.ToString, 6)
            If frmTerminalWindow(i).Tag Is Nothing Then frmTerminalWindow(i).Tag = ""
            dgvButtons.Rows(i).Cells(2).Value = frmTerminalWindow(i).Tag
        Next
    End Sub

    Private Sub dgvButtons_SelectionChanged(sender As Object, e As EventArgs) Handles dgvButtons.SelectionChanged
        ' Clicking a label cell deselects it at once.
        If dgvButtons.CurrentCell.ColumnIndex = 0 Then
            dgvButtons.CurrentCell.Selected = False
        End If
    End Sub
End Class
