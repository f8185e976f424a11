Imports System.Windows.Forms
Public Partial Class frmLUs
    'form to display list of landuses
    Private hruGlobals As CreateHRU.mwSWATGlobals
    Private hruData As CreateHRU.HRUs
    Public Sub New(ByVal globals As CreateHRU.mwSWATGlobals, ByVal data As CreateHRU.HRUs)
        ' The Me.InitializeComponent call is required for Windows Forms designer support.
        Me.InitializeComponent()
        hruGlobals = globals
        hruData = data
    End Sub

    Private Sub FrmLUsLoad(ByVal sender As Object, ByVal e As EventArgs)
        ' populate listbox with all the landuses from database
        CreateHRU.mwSWATDbUtils.populateAllLanduses(listBox1, hruGlobals)
    End Sub

    Private Sub ListBox1SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)
        'user selects a landuse.  strip description and enable OK button
        mPublics.nextLanduse = listBox1.SelectedItem.ToString()
        Dim index As Integer = mPublics.nextLanduse.IndexOf("("c)
        ' Each listed item needs a '(' after its code; only the text before the first '(' is kept,
        ' so "FRST(Forest)" gives "FRST".
        mPublics.nextLanduse = mPublics.nextLanduse.Substring(0, index)
        OKButton.Enabled = True
    End Sub

    Private Sub Button1Click(ByVal sender As Object, ByVal e As EventArgs)
        ' cancel has been pressed.
        mPublics.nextLanduse = ""
        Close()
    End Sub

    ''' <summary>
    ''' The chosen code is already in nextLanduse from the selection handler.
    ''' </summary>
    Private Sub OKButtonClick(ByVal sender As Object, ByVal e As EventArgs)
        'user has chosen a landuse so close form
        DialogResult = DialogResult.OK
        Close()
    End Sub

    Private Sub FrmLUsFormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        ' closing other than by OK, as with the title bar's X, cancels like the cancel button
        If DialogResult <> DialogResult.OK Then mPublics.nextLanduse = ""
    End Sub
End Class
