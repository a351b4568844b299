' Switches the form between tabbed views. Clicking the second or third tab picture swaps the three
' tab images and updates three tab flags. It then shows one data view, hides the other two, and
' refreshes the price labels and TextBox1. Each flag is 1 while its tab can be clicked and 0 while
' it is current, so a click on the active tab is ignored. XSGL_Ini only records a position and
' size in form fields.
Imports System.Data.OleDb
Imports System.Data.sql

Imports System.Convert
Imports Excel = Microsoft.Office.Interop.Excel
Imports Microsoft.Office.Interop
Imports My_TJ_ZHU_U = My_TJ_ZHU_TU
Imports MySuperDataView.MySuperDataView

Imports System.Management
Partial Public Class XSGL
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents Panel11 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox16 As System.Windows.Forms.PictureBox
    Friend WithEvents Label77 As System.Windows.Forms.Label
    Friend WithEvents Panel15 As System.Windows.Forms.Panel
    Friend WithEvents Button14 As System.Windows.Forms.Button
    Friend WithEvents Button16 As System.Windows.Forms.Button
    Friend WithEvents Label79 As System.Windows.Forms.Label
    Friend WithEvents Label80 As System.Windows.Forms.Label
    Friend WithEvents Label82 As System.Windows.Forms.Label
    Friend WithEvents TextBox10 As System.Windows.Forms.TextBox
    Friend WithEvents Label85 As System.Windows.Forms.Label
    Friend WithEvents Label86 As System.Windows.Forms.Label
    Friend WithEvents Panel16 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox17 As System.Windows.Forms.PictureBox
    Friend WithEvents Label87 As System.Windows.Forms.Label
    Friend WithEvents Panel17 As System.Windows.Forms.Panel
    Friend WithEvents Button17 As System.Windows.Forms.Button
    Friend WithEvents Button18 As System.Windows.Forms.Button
    Friend WithEvents Label83 As System.Windows.Forms.Label
    Friend WithEvents TextBox9 As System.Windows.Forms.TextBox
    Friend WithEvents Label84 As System.Windows.Forms.Label
    Friend WithEvents Label88 As System.Windows.Forms.Label
    Friend WithEvents Panel18 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox18 As System.Windows.Forms.PictureBox
    Friend WithEvents Label89 As System.Windows.Forms.Label
    Friend WithEvents Label90 As System.Windows.Forms.Label
    Friend WithEvents Label91 As System.Windows.Forms.Label
    Friend WithEvents Label81 As System.Windows.Forms.Label
    Friend WithEvents Label78 As System.Windows.Forms.Label
    Friend WithEvents Label92 As System.Windows.Forms.Label
    Friend WithEvents Label93 As System.Windows.Forms.Label
    Friend WithEvents Label94 As System.Windows.Forms.Label
    Friend WithEvents PictureBox19 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel19 As System.Windows.Forms.Panel
    Friend WithEvents Button19 As System.Windows.Forms.Button
    Friend WithEvents Button20 As System.Windows.Forms.Button
    Friend WithEvents Label95 As System.Windows.Forms.Label
    Friend WithEvents Label97 As System.Windows.Forms.Label
    Friend WithEvents TextBox11 As System.Windows.Forms.TextBox
    Friend WithEvents Label98 As System.Windows.Forms.Label
    Friend WithEvents Label99 As System.Windows.Forms.Label
    Friend WithEvents Panel20 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox20 As System.Windows.Forms.PictureBox
    Friend WithEvents Label100 As System.Windows.Forms.Label
    Friend WithEvents Label96 As System.Windows.Forms.Label
    Friend WithEvents Label101 As System.Windows.Forms.Label
    Friend WithEvents Label102 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' One grid per tab: the PictureBox9 handler shows myDV2 and the PictureBox10 handler shows
    ''' myDV3, and each hides MySuperDataView1 and the other grid.
    ''' </summary>
    Private WithEvents myDV2 As MySuperDataView.MySuperDataView
    Private WithEvents myDV3 As MySuperDataView.MySuperDataView

    Private Sub PictureBox9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox9.Click
        ' The guard makes a repeat click on the already active tab do nothing; the tab becomes
        ' clickable again only when another handler sets this flag back to 1.
        If nFlg_B = 1 Then
            ' A missing image throws here, before any flag or list changes.
            FIni_SetBackImage(PictureBox4, Application.StartupPath + "/img/label_ab.gif")
            ' The clicked tab gets its "a" image and the other two get their "b" images, matching
            ' the flag values set just below.
            FIni_SetBackImage(PictureBox9, Application.StartupPath + "/img/label_ba.gif")
            FIni_SetBackImage(PictureBox10, Application.StartupPath + "/img/label_cb.gif")

            ' After this block exactly one flag is 0, marking this tab as current, while the
            ' handlers of the other two tabs will now accept a click.
            nFlg_A = 1
            nFlg_B = 0
            nFlg_C = 1

            myDV2.Visible = True
            myDV3.Visible = False
            MySuperDataView1.Visible = False
            Dim intNum As Integer
            Dim decSellPrice As Decimal
            decSellPrice = GetSellPrice()
            ' F2 formats with two decimal places, so 12.5 shows as 12.50; the decimal separator
            ' follows the current culture.
            Label9.Text = decSellPrice.ToString("F2")
            intNum = GetSellNum()
            Dim decOldSellPrice As Decimal
            decOldSellPrice = GetOldSellPrice()
            ' With a quantity of 3 and an original price of 12.5, this reads 数量3个 原价12.50元, that
            ' is quantity 3, original price 12.50 yuan.
            Label10.Text = "数量" & intNum & "个 原价" & decOldSellPrice.ToString("F2") & "元"
            ' TextBox1 is shared by the tabs; each handler overwrites it with its own stored
            ' value, here stMID_B.
            TextBox1.Text = stMID_B
        End If
    End Sub

    ''' <summary>
    ''' Only copies the four arguments into form fields; nothing here moves or resizes the form.
    ''' </summary>
    Public Sub XSGL_Ini(ByVal mtop As Integer, ByVal mleft As Integer, ByVal mwidth As Integer, ByVal mheight As Integer)
        myTop = mtop

        myLeft = mleft
        myWidth = mwidth
        myHeight = mheight
    End Sub

    Private Sub PictureBox10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox10.Click
        ' Same pattern as the PictureBox9 handler but for the third tab: its own flag is cleared,
        ' the other two are set, and myDV3 becomes the only visible grid.
        If nFlg_C = 1 Then
            FIni_SetBackImage(PictureBox4, Application.StartupPath + "/img/label_ab.gif")
            FIni_SetBackImage(PictureBox9, Application.StartupPath + "/img/label_bb.gif")
            FIni_SetBackImage(PictureBox10, Application.StartupPath + "/img/label_ca.gif")

            nFlg_A = 1
            nFlg_B = 1
            nFlg_C = 0

            ' The three Visible assignments always leave exactly one of the three grids shown,
            ' whatever was visible before.
            myDV3.Visible = True
            MySuperDataView1.Visible = False
            myDV2.Visible = False
            Dim intNum As Integer
            Dim decSellPrice As Decimal
            decSellPrice = GetSellPrice()
            Label9.Text = decSellPrice.ToString("F2")
            intNum = GetSellNum()
            Dim decOldSellPrice As Decimal
            decOldSellPrice = GetOldSellPrice()
            Label10.Text = "数量" & intNum & "个 原价" & decOldSellPrice.ToString("F2") & "元"
            ' Fills TextBox1 with stMID_C, replacing whatever the previously active tab left
            ' there.
            TextBox1.Text = stMID_C
        End If
    End Sub

End Class
