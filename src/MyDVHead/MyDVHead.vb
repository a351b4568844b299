''' <summary>
''' Draws a header whose background image is stretched over a panel that fills the control, with a
''' 2-pixel strip at the left edge and a text label filling the rest. The layout is worked out from
''' the control's current size on load and again on every resize. The label text is set and read
''' through a method pair, and the image is loaded from a file path.
''' </summary>
Public Class MyDVHead
    Private Sub myIni()
        With Panel1
            .Top = 0
            .Left = 0
            .Width = Me.Width
            .Height = Me.Height
            .BackgroundImageLayout = ImageLayout.Stretch
        End With
        With Label2
            .Top = 2
            .Left = 0
            .Width = 2
            ' With Top at 2, subtracting 4 leaves a 2-pixel gap above and below the strip.
            .Height = Panel1.Height - 4
        End With
        With Label1
            .Top = 0
            .Left = 2
            .Width = Panel1.Width - 2
            .Height = Panel1.Height
        End With
    End Sub
    Private Sub UserControl1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        myIni()
    End Sub
    Public Sub SetHeadName(ByVal name As String)
        Label1.Text = name
    End Sub
    Public Function GetHeadName() As String
        Return Label1.Text
    End Function

    Public WriteOnly Property HeadPicPath() As String
        Set(ByVal value As String)
            ' The old image is disposed only after the new one is assigned, so the panel never
            ' shows a disposed image. If Image.FromFile throws, the old image stays in place.
            Dim oldImage As Image = Panel1.BackgroundImage
            Panel1.BackgroundImage = Image.FromFile(value)
            If oldImage IsNot Nothing Then oldImage.Dispose()
        End Set

    End Property
    Private Sub UserControl1_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        myIni()
    End Sub
End Class
