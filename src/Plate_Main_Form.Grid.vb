Option Strict Off
Option Explicit On
Namespace telneria
Partial Public Class Plate_Main_Form
	Inherits System.Windows.Forms.Form
	
	'框架      左3.1,右4.2 mm      上0.7,中4,下5 mm    有两个mm不知道
	''' <summary>
	''' Fills the layout arrays from UT. The arrays must already reach Frame_Col 20, Frame_Row 36,
	''' Text_Row 13, and Text_Col1 and Text_Col2 9, or the assignments throw.
	''' </summary>
	Private Sub GDI_data()
		
		'框架绘制参数->
		
		'列->
		Frame_Col(0) = 21 * UT 'F_COL_1_
		Frame_Col(1) = Frame_Col(0) + 43 * UT 'F_COL_2_
		Frame_Col(2) = Frame_Col(0) + 85 * UT 'F_COL_3_
		Frame_Col(3) = 119 * UT 'F_COL_4_
		For i As Integer = 1 To 9
			' With UT = 1 these give 205, 291 … 893, and Frame_Col(13) at 979 closes the last
			' 86-wide cell.
			Frame_Col(i + 3) = Frame_Col(3) + 86 * UT * i 'F_COL_5_..F_COL_A
		Next 
		'日主列
		Frame_Col(13) = 979 * UT 'F_COL_B_
		'出生时间->
		Frame_Col(14) = 469 * UT 'F_COL_C_
		Frame_Col(15) = Frame_Col(14) + 86 * UT 'F_COL_D_
		Frame_Col(16) = 561 * UT 'F_COL_E_
		Frame_Col(17) = Frame_Col(16) + 86 * UT 'F_COL_F_
		Frame_Col(18) = 655 * UT 'F_COL_G_
		'大运名字
		Frame_Col(19) = 672 * UT 'F_COL_H_
		Frame_Col(20) = Frame_Col(19) + 143 * UT 'F_COL_I_
		'八字区->
		'行->
		Frame_Row(0) = 10 * UT 'F_Row_0_
		' Relative rows add an already rounded Integer, so at a fractional UT they can be a pixel
		' off from the same offset written absolutely.
		Frame_Row(1) = Frame_Row(0) + 24 * UT
		'A1->
		Frame_Row(2) = 40 * UT 'F_Row_2_
		Frame_Row(3) = Frame_Row(2) + 21 * UT 'F_Row_3_
		'A2
		Frame_Row(4) = Frame_Row(3) + 29 * UT 'F_Row_4_
		Frame_Row(5) = Frame_Row(4) + 42 * UT 'F_Row_5_
		Frame_Row(6) = Frame_Row(5) + 24 * UT 'F_Row_6_
		For i As Integer = 1 To 3
			Frame_Row(i + 6) = Frame_Row(6) + 19 * UT * i 'F_Row_7_...F_Row_9_
		Next 
		'B1->
		Frame_Row(10) = 237 * UT 'F_Row_A_
		Frame_Row(11) = Frame_Row(10) + 21 * UT 'F_Row_B_
		'B2
		Frame_Row(12) = 266 * UT 'F_Row_C_
		For i As Integer = 1 To 4
			Frame_Row(i + 12) = Frame_Row(12) + 21 * UT * i 'F_Row_D_...F_Row_10_
		Next 
		'C1,当流年在上时,判断是否太岁在中
		Frame_Row(17) = 358 * UT 'F_Row_11_
		Frame_Row(18) = Frame_Row(17) + 21 * UT 'F_Row_12_
		'C2
		Frame_Row(19) = 394 * UT 'F_Row_13_
		Frame_Row(20) = Frame_Row(19) + 20 * UT 'F_Row_14_
		Frame_Row(21) = 422 * UT 'F_Row_15_
		Frame_Row(22) = Frame_Row(21) + 29 * UT 'F_Row_16_
		Frame_Row(23) = Frame_Row(22) + 42 * UT 'F_Row_17_
		Frame_Row(24) = Frame_Row(23) + 24 * UT 'F_Row_18_
		For i As Integer = 1 To 3
			Frame_Row(i + 24) = Frame_Row(24) + 19 * UT * i 'F_Row_19_...F_Row_1B_
		Next 
		'D1,当大运在下时,判断是否流年在上
		Frame_Row(28) = 598 * UT 'F_Row_1C_
		Frame_Row(29) = Frame_Row(28) + 21 * UT 'F_Row_1D_
		'D2
		Frame_Row(30) = 627 * UT 'F_Row_1E_
		For i As Integer = 1 To 4
			Frame_Row(i + 30) = Frame_Row(30) + 21 * UT * i 'F_Row_1F_...F_Row_23_
		Next 
		'E1
		Frame_Row(35) = 719 * UT 'F_Row_24_
		Frame_Row(36) = Frame_Row(35) + 21 * UT 'F_Row_25_
		'三行A1->
		Text_Row(0) = Frame_Row(3) + 8 * UT 'T_Row_0_
		Text_Row(1) = Frame_Row(4) + 4 * UT 'T_Row_1_
		Text_Row(2) = Text_Row(1) + 20 * UT 'T_Row_2_
		'A1->
		Dist_CanggaG_Row = 3 * UT '乾·癸->
		Text_Row(3) = Frame_Row(5) + 8 * UT
		For i As Integer = 0 To 3
			' Frame_Row(6) to (9) must already be set. With UT = 1, Frame_Row(6) = 156, so
			' Text_Row(4) = 159.
			Text_Row(i + 4) = Frame_Row(i + 6) + Dist_CanggaG_Row 'F_Row_9_...F_Row_6_
		Next 
		'A2->
		Text_Row(8) = Frame_Row(10) + 4 * UT 'T_Row_A_
		Text_Row(9) = Frame_Row(12) + 4 * UT 'T_Row_B_
		'A2->
		Dist_Zhangsheng_Row = 4 * UT '长生
		For i As Integer = 0 To 2
			Text_Row(i + 10) = Frame_Row(i + 13) + Dist_Zhangsheng_Row 'F_Row_10_
		Next 
		'三行C1->
		Text_Row(13) = Frame_Row(17) + 4 * UT 'T_Row_D_
		'列,基本上是一样的但是原形调整一些数字好看些
		Dist1_Col = 86 * UT
		Dist2_Col = 32 * UT
		Text_Col1(0) = Frame_Col(3) + 5 * UT 'T_Col_0_
		For i As Integer = 1 To 9
			Text_Col1(i) = Text_Col1(i - 1) + Dist1_Col
		Next 
		' Runs only after Text_Col1 is complete. With UT = 1, Text_Col1(0) = 124 and Text_Col2(0)
		' = 156.
		For i As Integer = 0 To 9
			Text_Col2(i) = Text_Col1(i) + Dist2_Col
		Next 
	End Sub
	
End Class
End Namespace
