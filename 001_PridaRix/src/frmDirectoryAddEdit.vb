' Edits one directory entry through shared globals. Load copies the gAE values into the controls,
' and OK copies them back and sets gAEResponse to "OK", while Cancel sets "Cancel". The caller
' therefore fills those globals and gAEFunction before showing the form, and reads them after it
' closes. The picture comes from ReadDirectory on the caller ID number, and Set replaces it with a
' thumbnail whose longer side is 100 pixels. The window position is saved on every move and on
' closing.
Option Strict Off
Option Explicit On
Imports System.IO
Public Class frmDirectoryAddEdit
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        Me.Text = "PridaRix - Directory Add/Edit"
    End Sub

#Region "Form Events and Controls"
    Private Sub frmDirectoryAddEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.Location = LoadFormPositions(Me.Name)
            tbAEDirectoryName.Text = gAEDirectoryName
            tbAEDirectoryNumber.Text = gAEDirectoryNumber
            tbAECallerIDName.Text = gAECallerIDName
            tbAECallerIDNumber.Text = gAECallerIDNumber
            cbBlock.Checked = gAEBlock

            ' The stored picture is looked up by the caller ID number, not by the directory name
            ' or number.
            Dim Directory As gDirectoryRecord = ReadDirectory(gAECallerIDNumber)
            PictureBoxAE.Image = Nothing
            PictureBoxAE.Image = Directory.Picture
            ' Only "Edit" locks the caller ID fields; any other gAEFunction value leaves them
            ' editable.
            If gAEFunction = "Edit" Then
                tbAECallerIDNumber.Enabled = False
                tbAECallerIDName.Enabled = False
            Else
                tbAECallerIDNumber.Enabled = True
                tbAECallerIDName.Enabled = True
            End If
        Catch ex As Exception
            ' A failure here is only logged, so the form still opens with whatever fields were
            ' filled before the error.
            DebugHandler(ex.TargetSite.Name & gFail & ex.Message)
        End Try
    End Sub
    Private Sub frmDirectoryAddEdit_Move(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Move
        SaveFormPositions(Me.Name)
    End Sub
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' A blank caller ID number is rejected only when adding; in Edit mode that field is
        ' disabled anyway.
        If gAEFunction = "Add" Then
            If tbAECallerIDNumber.Text = "" Then
                MsgBox("CallerID Number can not be blank when adding a new directory entry.", MsgBoxStyle.Information, "PridaRix - Directory Add Warning")
                Exit Sub
            End If
        End If
        gAEDirectoryName = tbAEDirectoryName.Text
        gAEDirectoryNumber = tbAEDirectoryNumber.Text
        gAECallerIDName = tbAECallerIDName.Text
        gAECallerIDNumber = tbAECallerIDNumber.Text
        gAEBlock = cbBlock.Checked
        ' This may be gEmptyPicture after Remove, or a thumbnail from Set.
        gAEPicture = PictureBoxAE.Image
        gAEResponse = "OK"
        SaveFormPositions(Me.Name)
        Me.Hide()
        Me.Close()
    End Sub
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        gAEResponse = "Cancel"
        SaveFormPositions(Me.Name)
        Me.Hide()
        Me.Close()
    End Sub
    Private Sub btnRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemove.Click
        ' The box is set to gEmptyPicture rather than Nothing, so OK hands back that image.
        PictureBoxAE.Image = gEmptyPicture
    End Sub
    Private Sub btnSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSet.Click
        Dim File As String
        Dim Percent As Integer
        Dim HeightRatio As Double
        Dim WidthRatio As Double
        Dim NewImage As Image
        Try
            gLastPlaceLookedForPicture = CStr(GetPreference("Picture.Directory", gLastPlaceLookedForPicture))
            OpenFileDialog1.Title = "PridaRix - Default Display Picture"
            OpenFileDialog1.Filter = "Images | *.bmp;*.tif;*.jpg;*.gif;*.png"
            OpenFileDialog1.InitialDirectory = gLastPlaceLookedForPicture
            OpenFileDialog1.Multiselect = False
            If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
                File = OpenFileDialog1.FileName
                gLastPlaceLookedForPicture = FindPath(File)
                ' The folder is remembered before the bitmap is opened, so it is kept even if
                ' loading the file fails.
                SetPreference("Picture.Directory", gLastPlaceLookedForPicture, True)
                Using bm As New Bitmap(File) 'get the file 
                Percent = bm.Height
                ' The ratio comes from the longer side. For 400x200 it is 100/400 = 0.25, giving a
                ' 100x50 thumbnail; for 200x400 it gives 50x100.
                If bm.Height > bm.Width Then
                    HeightRatio = 100 / Percent
                Else
                    HeightRatio = 100 / bm.Width
                End If
                Percent = CInt(HeightRatio * Percent)
                WidthRatio = CInt(HeightRatio * bm.Width)
                ' The thumbnail is a separate image, so it stays usable after the Using block
                ' disposes the source bitmap.
                NewImage = bm.GetThumbnailImage(CInt(WidthRatio), Percent, Nothing, IntPtr.Zero)
                End Using
                ' CenterImage shows the thumbnail at its own size without stretching it.
                PictureBoxAE.SizeMode = PictureBoxSizeMode.CenterImage
                PictureBoxAE.Image = NewImage
            End If
        Catch ex As Exception
            DebugHandler(ex.TargetSite.Name & gFail & ex.Message)
        End Try
    End Sub
#End Region

End Class
