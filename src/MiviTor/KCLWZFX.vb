' Lays the form out as one vertical stack that fills Main's Panel1 when it loads. The stack holds
' five MyDataView grids, with labels and panels between them. The load handler first sizes the
' form to Main.Panel1. It then splits the height left over after the fixed-height labels and
' panels evenly among the grids. Finally it places each control directly under the one before it,
' so each grid gets its header image, key assignments, a cell count and an empty read-only first
' row.
Imports System.Math


Public Class KCLWZFX


    Private Sub KCLWZFX_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Joins Main's MDI container while hidden. Main and its Panel1 must already exist, because
        ' the next block copies Panel1's position and size onto this form.
        Me.Visible = False : Me.MdiParent = Main
        With Me
            .Top = Main.Panel1.Top
            .Left = Main.Panel1.Left
            .Width = Main.Panel1.Width
            .Height = Main.Panel1.Height
        End With
        ' This must run after the form has taken Panel1's height. It subtracts the designer
        ' heights of the ten fixed controls (five labels, five panels) and shares the rest among
        ' the five grids. For example, with a form height of 900 and fixed heights totalling 400,
        ' each grid gets 100. CInt rounds a fractional share, so the stack can end a few pixels
        ' away from the form's bottom.
        Dim MY_G_Height As Integer = CInt((Me.Height - Panel1.Height - Label2.Height - Label3.Height - Label6.Height - Label8.Height - Label10.Height - Panel2.Height - Panel3.Height - Panel4.Height - Panel5.Height) / 5)
        With Panel1
            ' Top of the stack. Each later control's Top is the previous control's Top plus its
            ' Height, so these With blocks must stay in this order.
            .Top = 0
            .Left = 0
            .Width = Me.Width
        End With
        With Label2
            .Top = Panel1.Top + Panel1.Height
            .Left = 0
            .Width = Me.Width
        End With
        With MyDataView1
            .Top = Label2.Top + Label2.Height
            .Left = 0
            .Width = Me.Width
            .Height = MY_G_Height
            ' The path is built from the executable's startup folder, so the img folder must sit
            ' beside the executable. All five grids use this same image.
            .HeadPicPath = Application.StartupPath & "/img/dataBC.gif"
            .addKey("批次号") = "商品编号"
            .addKey("批次号") = "单位"
            .addKey("商品编号") = "铭牌单价"
            .addKey("规格") = "已售"
            .addKey("款号") = "库存数量"
            ' Set to 5, the same as the number of addKey assignments above. The
            ' setUnitValue_TextBox calls that follow cover indices 0 to 4 of row 0.
            .InitDataGridView = 5
            .setUnitValue_TextBox(0, 0) = ""
            .setUnitValue_TextBox(1, 0) = ""
            .setUnitValue_TextBox(2, 0) = ""
            .setUnitValue_TextBox(3, 0) = ""
            .setUnitValue_TextBox(4, 0) = ""
            ' Row 0, which was just filled with empty text, is then made read-only. Every grid
            ' repeats this step.
            .setRowReadOnly(0) = True
        End With
        With Label3
            .Top = MyDataView1.Top + MyDataView1.Height
            .Left = 0
            .Width = Me.Width
        End With
        With MyDataView2
            .Top = Label3.Top + Label3.Height
            .Left = 0
            .Width = Me.Width
            .Height = MY_G_Height
            .HeadPicPath = Application.StartupPath & "/img/dataBC.gif"
            .addKey("批次号") = "编号"
            .addKey("批次号") = "商品编号"
            .addKey("商品编号") = "批次"
            .addKey("规格") = "批次时间"
            .addKey("款号") = "供应商"
            .addKey("颜色") = "数量"
            .addKey("颜色") = "批次备注"
            ' This grid and the third both use 7, matching their seven addKey lines and row-0
            ' indices 0 to 6.
            .InitDataGridView = 7
            .setUnitValue_TextBox(0, 0) = ""
            .setUnitValue_TextBox(1, 0) = ""
            .setUnitValue_TextBox(2, 0) = ""
            .setUnitValue_TextBox(3, 0) = ""
            .setUnitValue_TextBox(4, 0) = ""
            .setUnitValue_TextBox(5, 0) = ""
            .setUnitValue_TextBox(6, 0) = ""
            .setRowReadOnly(0) = True
        End With
        With Panel2
            ' Panels and labels keep their designer Height. Only Top, Left and Width change, which
            ' is why their heights could be subtracted up front.
            .Top = MyDataView2.Top + MyDataView2.Height
            .Left = 0
            .Width = Me.Width
        End With
        With Label6
            .Top = Panel2.Top + Panel2.Height
            .Left = 0
            .Width = Me.Width
        End With
        With MyDataView3
            .Top = Label6.Top + Label6.Height
            .Left = 0
            .Width = Me.Width
            .Height = MY_G_Height
            .HeadPicPath = Application.StartupPath & "/img/dataBC.gif"
            .addKey("批次号") = "编号"
            .addKey("批次号") = "单号"
            .addKey("商品编号") = "对方"
            .addKey("规格") = "商品编号"
            .addKey("款号") = "变动数量"
            .addKey("颜色") = "时间"
            .addKey("颜色") = "备注"
            .InitDataGridView = 7
            .setUnitValue_TextBox(0, 0) = ""
            .setUnitValue_TextBox(1, 0) = ""
            .setUnitValue_TextBox(2, 0) = ""
            .setUnitValue_TextBox(3, 0) = ""
            .setUnitValue_TextBox(4, 0) = ""
            .setUnitValue_TextBox(5, 0) = ""
            .setUnitValue_TextBox(6, 0) = ""
            .setRowReadOnly(0) = True
        End With
        With Panel3
            .Top = MyDataView3.Top + MyDataView3.Height
            .Left = 0
            .Width = Me.Width
        End With
        With Label8
            .Top = Panel3.Top + Panel3.Height
            .Left = 0
            .Width = Me.Width
        End With
        With MyDataView4
            .Top = Label8.Top + Label8.Height
            .Left = 0
            .Width = Me.Width
            .Height = MY_G_Height
            .HeadPicPath = Application.StartupPath & "/img/dataBC.gif"
            .addKey("批次号") = "序号"
            .addKey("批次号") = "收据号"
            .addKey("商品编号") = "销售号"
            .addKey("规格") = "时间"
            .addKey("款号") = "商品编号"
            .addKey("颜色") = "规格"
            .addKey("颜色") = "单位"
            .addKey("尺码") = "款号"
            .addKey("铭牌价") = "原价"
            .addKey("数量") = "折扣"
            .addKey("时间") = "合计售价"
            .addKey("时间") = "贵宾"
            .addKey("数量") = "经手人"
            .addKey("时间") = "数量"
            .addKey("时间") = "备注"
            ' The widest grid, with 15 addKey lines and row-0 indices 0 to 14.
            .InitDataGridView = 15
            .setUnitValue_TextBox(0, 0) = ""
            .setUnitValue_TextBox(1, 0) = ""
            .setUnitValue_TextBox(2, 0) = ""
            .setUnitValue_TextBox(3, 0) = ""
            .setUnitValue_TextBox(4, 0) = ""
            .setUnitValue_TextBox(5, 0) = ""
            .setUnitValue_TextBox(6, 0) = ""
            .setUnitValue_TextBox(7, 0) = ""
            .setUnitValue_TextBox(8, 0) = ""
            .setUnitValue_TextBox(9, 0) = ""
            .setUnitValue_TextBox(10, 0) = ""
            .setUnitValue_TextBox(11, 0) = ""
            .setUnitValue_TextBox(12, 0) = ""
            .setUnitValue_TextBox(13, 0) = ""
            .setUnitValue_TextBox(14, 0) = ""
            .setRowReadOnly(0) = True
        End With
        With Panel4
            .Top = MyDataView4.Top + MyDataView4.Height
            .Left = 0
            .Width = Me.Width
        End With
        With Label10
            .Top = Panel4.Top + Panel4.Height
            .Left = 0
            .Width = Me.Width
        End With
        With MyDataView5
            .Top = Label10.Top + Label10.Height
            .Left = 0
            .Width = Me.Width
            .Height = MY_G_Height
            .HeadPicPath = Application.StartupPath & "/img/dataBC.gif"
            .addKey("批次号") = "编号"
            .addKey("批次号") = "变动类型"
            .addKey("商品编号") = "商品编号"
            .addKey("规格") = "变动时间"
            .addKey("款号") = "对方"
            .addKey("颜色") = "经手"
            .addKey("颜色") = "变动数量"
            .addKey("尺码") = "备注"
            ' Eight, matching this grid's addKey lines and row-0 indices 0 to 7.
            .InitDataGridView = 8
            .setUnitValue_TextBox(0, 0) = ""
            .setUnitValue_TextBox(1, 0) = ""
            .setUnitValue_TextBox(2, 0) = ""
            .setUnitValue_TextBox(3, 0) = ""
            .setUnitValue_TextBox(4, 0) = ""
            .setUnitValue_TextBox(5, 0) = ""
            .setUnitValue_TextBox(6, 0) = ""
            .setUnitValue_TextBox(7, 0) = ""
            .setRowReadOnly(0) = True
        End With
        ' Panel5 closes the stack under the fifth grid. Its height was already counted in
        ' MY_G_Height, so nothing is placed below it.
        With Panel5
            .Top = MyDataView5.Top + MyDataView5.Height
            .Left = 0
            .Width = Me.Width
        End With
    End Sub
End Class
