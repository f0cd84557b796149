' Captures a hand-drawn signature in a picture box and can load a stored image back from SQL
' Server. The sign button toggles a mode kept in its Tag. A non-empty Tag means signing: the box
' is cleared and mouse moves draw black 2-pixel segments from the last point to the current one.
' The Graphics and pen used for drawing are created in Load and disposed in Closed, so drawing
' depends on Load having run. Loading runs a stored procedure that returns the image bytes in an
' output parameter and turns them into a Bitmap.
Imports System.Drawing
Imports System.Windows.Forms
Imports WMS_RF3_ControlLibrary
Imports WMS_RF3_ClassLibrary
Imports System.Data
Imports System.Data.SqlTypes
Imports System.Data.SqlClient

Partial Public Class frmSignature
    Inherits CSForm

    Private gr As Graphics
    Private penBlack As Pen
    Private bInDrawingMode As Boolean = False
    ''' <summary>
    ''' nLastX and nLastY hold the end of the previous segment. MouseDown sets them and MouseMove
    ''' moves them forward after each line.
    ''' </summary>
    Private nLastX As Integer
    Private nLastY As Integer
    Private colorGrey As Color

    'Accepts a Signature
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub frmSignature_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        If Not gr Is Nothing Then
            gr.Dispose()
            gr = Nothing
        End If
        If Not penBlack Is Nothing Then
            penBlack.Dispose()
            penBlack = Nothing
        End If
        If Me.MinimizeBox = False Then
            modUI.CloseForm(Me)
        End If
    End Sub

    Private Sub frmLabel_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The picture box is moved to the left edge and widened to the form's width, keeping its
        ' height, before its Graphics is created.
        picSignature.Location = New System.Drawing.Point(0, picSignature.Location.Y)
        picSignature.Size = New System.Drawing.Size(Me.Width, picSignature.Height)
        gr = picSignature.CreateGraphics
        penBlack = New Pen(Color.Black, 2)
        modUI.InitFormSize(Me)
        modUI.InitMainMenu1(Me.mainMenu1, Me.PanelA, Me.PanelB)
        modUI.ML_InitCaptions(Me)
    End Sub


    Private Sub btnSign_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSign.Click
        ' An empty Tag means not signing and "1" means signing. Starting a new signature wipes the
        ' box to white, while ending leaves the strokes in place.
        If btnSign.Tag = "" Then
            btnSign.Tag = "1"
            btnSign.Text = "End"
            gr.Clear(Color.White)
        Else
            btnSign.Tag = ""
            btnSign.Text = "Begin"
        End If
    End Sub

    Private Sub picSignature_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picSignature.MouseDown
        ' All three mouse handlers do nothing unless signing mode is on.
        If (btnSign.Tag = "") Then Exit Sub

        bInDrawingMode = True
        nLastX = e.X
        nLastY = e.Y

    End Sub

    Private Sub picSignature_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picSignature.MouseMove
        If (btnSign.Tag = "") Then Exit Sub

        ' Each move joins the previous point to the current one, so moves at (10,20) and then
        ' (14,22) draw one segment between them and build a connected stroke.
        gr.DrawLine(penBlack, nLastX, nLastY, e.X, e.Y)

        nLastX = e.X
        nLastY = e.Y

    End Sub

    Private Sub picSignature_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picSignature.MouseUp
        If (btnSign.Tag = "") Then Exit Sub

        bInDrawingMode = False

    End Sub

    Private Function GetPictureFromDB(ByVal nRecordID As Integer) As Boolean

        ' The binary output parameter is declared with this many bytes.
        Const PICTURE_SIZE As Int32 = 8000

        Dim cmd As New SqlCommand()
        Dim bFound As Boolean = False
        Dim data As Byte()

        ' Make sure the SQL connection is open
        modSQL2K.TestConnection(cmd)

        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "rf3_get_db_image"

        cmd.Parameters.Add(New SqlParameter("@table_name", "DELIVERY_POD"))
        cmd.Parameters.Add(New SqlParameter("@record_id", "1"))
        cmd.Parameters.Add(New SqlParameter("@image_data", SqlDbType.Binary, PICTURE_SIZE)) ' 2005-07-18 increase from 4000
        cmd.Parameters("@image_data").Direction = ParameterDirection.Output

        Try
            cmd.ExecuteNonQuery()
            ' A DBNull output fails this cast and goes to the Catch, which leaves bFound False.
            data = CType(cmd.Parameters("@image_data").Value, Byte())
            If Not (data Is Nothing) Then
                ' The bytes are turned into an image through a memory stream. Data that Bitmap
                ' cannot read throws an exception and is handled as not found.
                picSignature.Image = New Bitmap(New IO.MemoryStream(data))
                bFound = True
            End If

        Catch ex As Exception

        End Try

        If bFound Then

            Return True

        Else
            ' On any failure the picture box is cleared, so no earlier image stays on screen.
            picSignature.Image = Nothing
            Return False

        End If

    End Function

    Private Sub btnLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoad.Click
        ' The Boolean result is not checked, so a failed load just leaves the box empty.
        Me.GetPictureFromDB(1)
    End Sub

End Class
