Imports System.IO.Ports
Imports System.ComponentModel

Partial Friend Class formRemote
    Inherits System.Windows.Forms.Form


    '''''''''''''''''''''''''''''''''''''''''''' additional layout

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(formRemote))
        resources.ApplyResources(Me._FUNC8_1_38, "_FUNC8_1_38")
        Me._FUNC8_1_38.ForeColor = System.Drawing.SystemColors.WindowText
        Me._FUNC8_1_38.Name = "_FUNC8_1_38"
        Me._FUNC8_1_39.AcceptsReturn = True
        Me._FUNC8_1_39.BackColor = System.Drawing.SystemColors.Window
        Me._FUNC8_1_39.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._FUNC8_1_39, "_FUNC8_1_39")
        Me._FUNC8_1_39.ForeColor = System.Drawing.SystemColors.WindowText
        Me._FUNC8_1_39.Name = "_FUNC8_1_39"
        Me._FUNC8_1_40.AcceptsReturn = True
        Me._FUNC8_1_40.BackColor = System.Drawing.SystemColors.Window
        Me._FUNC8_1_40.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._FUNC8_1_40, "_FUNC8_1_40")
        Me._FUNC8_1_40.ForeColor = System.Drawing.SystemColors.WindowText
        Me._FUNC8_1_40.Name = "_FUNC8_1_40"
        Me._FUNC8_1_41.AcceptsReturn = True
        Me._FUNC8_1_41.BackColor = System.Drawing.SystemColors.Window
        Me._FUNC8_1_41.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._FUNC8_1_41, "_FUNC8_1_41")
        Me._FUNC8_1_41.ForeColor = System.Drawing.SystemColors.WindowText
        Me._FUNC8_1_41.Name = "_FUNC8_1_41"
        Me._FUNC8_1_42.AcceptsReturn = True
        Me._FUNC8_1_42.BackColor = System.Drawing.SystemColors.Window
        Me._FUNC8_1_42.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._FUNC8_1_42, "_FUNC8_1_42")
        Me._FUNC8_1_42.ForeColor = System.Drawing.SystemColors.WindowText
        Me._FUNC8_1_42.Name = "_FUNC8_1_42"
        Me._FUNC8_1_43.AcceptsReturn = True
        Me._FUNC8_1_43.BackColor = System.Drawing.SystemColors.Window
        Me._FUNC8_1_43.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._FUNC8_1_43, "_FUNC8_1_43")
        Me._FUNC8_1_43.ForeColor = System.Drawing.SystemColors.WindowText
        Me._FUNC8_1_43.Name = "_FUNC8_1_43"
        Me._FUNC8_1_44.AcceptsReturn = True
        Me._FUNC8_1_44.BackColor = System.Drawing.SystemColors.Window
        Me._FUNC8_1_44.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._FUNC8_1_44, "_FUNC8_1_44")
        Me._FUNC8_1_44.ForeColor = System.Drawing.SystemColors.WindowText
        Me._FUNC8_1_44.Name = "_FUNC8_1_44"
        Me._FUNC8_1_45.AcceptsReturn = True
        Me._FUNC8_1_45.BackColor = System.Drawing.SystemColors.Window
        Me._FUNC8_1_45.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._FUNC8_1_45, "_FUNC8_1_45")
        Me._FUNC8_1_45.ForeColor = System.Drawing.SystemColors.WindowText
        Me._FUNC8_1_45.Name = "_FUNC8_1_45"
        Me._FUNC8_1_46.AcceptsReturn = True
        Me._FUNC8_1_46.BackColor = System.Drawing.SystemColors.Window
        Me._FUNC8_1_46.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._FUNC8_1_46, "_FUNC8_1_46")
        Me._FUNC8_1_46.ForeColor = System.Drawing.SystemColors.WindowText
        Me._FUNC8_1_46.Name = "_FUNC8_1_46"
        Me._FUNC8_1_47.AcceptsReturn = True
        Me._FUNC8_1_47.BackColor = System.Drawing.SystemColors.Window
        Me._FUNC8_1_47.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._FUNC8_1_47, "_FUNC8_1_47")
        Me._FUNC8_1_47.ForeColor = System.Drawing.SystemColors.WindowText
        Me._FUNC8_1_47.Name = "_FUNC8_1_47"


        Me._FUNC8_1_16.AcceptsReturn = True
        Me._FUNC8_1_16.BackColor = System.Drawing.SystemColors.Window
        Me._FUNC8_1_16.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._FUNC8_1_16, "_FUNC8_1_16")
        Me._FUNC8_1_16.ForeColor = System.Drawing.SystemColors.WindowText
        Me._FUNC8_1_16.Name = "_FUNC8_1_16"
        Me._FUNC8_1_17.AcceptsReturn = True
        Me._FUNC8_1_17.BackColor = System.Drawing.SystemColors.Window
        Me._FUNC8_1_17.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._FUNC8_1_17, "_FUNC8_1_17")
        Me._FUNC8_1_17.ForeColor = System.Drawing.SystemColors.WindowText
        Me._FUNC8_1_17.Name = "_FUNC8_1_17"
        Me._FUNC8_1_18.AcceptsReturn = True
        Me._FUNC8_1_18.BackColor = System.Drawing.SystemColors.Window
        Me._FUNC8_1_18.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._FUNC8_1_18, "_FUNC8_1_18")
        Me._FUNC8_1_18.ForeColor = System.Drawing.SystemColors.WindowText
        Me._FUNC8_1_18.Name = "_FUNC8_1_18"
        Me._FUNC8_1_19.AcceptsReturn = True
        Me._FUNC8_1_19.BackColor = System.Drawing.SystemColors.Window
        Me._FUNC8_1_19.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._FUNC8_1_19, "_FUNC8_1_19")
        Me._FUNC8_1_19.ForeColor = System.Drawing.SystemColors.WindowText
        Me._FUNC8_1_19.Name = "_FUNC8_1_19"
        Me._FUNC8_1_20.AcceptsReturn = True
        Me._FUNC8_1_20.BackColor = System.Drawing.SystemColors.Window
        Me._FUNC8_1_20.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._FUNC8_1_20, "_FUNC8_1_20")
        Me._FUNC8_1_20.ForeColor = System.Drawing.SystemColors.WindowText
        Me._FUNC8_1_20.Name = "_FUNC8_1_20"
        Me._FUNC8_1_21.AcceptsReturn = True
        Me._FUNC8_1_21.BackColor = System.Drawing.SystemColors.Window
        Me._FUNC8_1_21.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._FUNC8_1_21, "_FUNC8_1_21")
        Me._FUNC8_1_21.ForeColor = System.Drawing.SystemColors.WindowText
        Me._FUNC8_1_21.Name = "_FUNC8_1_21"
        Me._FUNC8_1_22.AcceptsReturn = True
        Me._FUNC8_1_22.BackColor = System.Drawing.SystemColors.Window
        Me._FUNC8_1_22.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._FUNC8_1_22, "_FUNC8_1_22")
        Me._FUNC8_1_22.ForeColor = System.Drawing.SystemColors.WindowText
        Me._FUNC8_1_22.Name = "_FUNC8_1_22"
        Me._FUNC8_1_23.AcceptsReturn = True
        Me._FUNC8_1_23.BackColor = System.Drawing.SystemColors.Window
        Me._FUNC8_1_23.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._FUNC8_1_23, "_FUNC8_1_23")
        Me._FUNC8_1_23.ForeColor = System.Drawing.SystemColors.WindowText
        Me._FUNC8_1_23.Name = "_FUNC8_1_23"
        Me._FUNC8_1_24.AcceptsReturn = True
        Me._FUNC8_1_24.BackColor = System.Drawing.SystemColors.Window
        Me._FUNC8_1_24.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._FUNC8_1_24, "_FUNC8_1_24")
        Me._FUNC8_1_24.ForeColor = System.Drawing.SystemColors.WindowText
        Me._FUNC8_1_24.Name = "_FUNC8_1_24"
        Me._FUNC8_1_25.AcceptsReturn = True
        Me._FUNC8_1_25.BackColor = System.Drawing.SystemColors.Window
        Me._FUNC8_1_25.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._FUNC8_1_25, "_FUNC8_1_25")
        Me._FUNC8_1_25.ForeColor = System.Drawing.SystemColors.WindowText
        Me._FUNC8_1_25.Name = "_FUNC8_1_25"
        Me._FUNC8_1_26.AcceptsReturn = True
        Me._FUNC8_1_26.BackColor = System.Drawing.SystemColors.Window
        Me._FUNC8_1_26.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._FUNC8_1_26, "_FUNC8_1_26")
        Me._FUNC8_1_26.ForeColor = System.Drawing.SystemColors.WindowText
        Me._FUNC8_1_26.Name = "_FUNC8_1_26"
        Me._FUNC8_1_27.AcceptsReturn = True
        Me._FUNC8_1_27.BackColor = System.Drawing.SystemColors.Window
        Me._FUNC8_1_27.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._FUNC8_1_27, "_FUNC8_1_27")
        Me._FUNC8_1_27.ForeColor = System.Drawing.SystemColors.WindowText
        Me._FUNC8_1_27.Name = "_FUNC8_1_27"
        Me._FUNC8_1_28.AcceptsReturn = True
        Me._FUNC8_1_28.BackColor = System.Drawing.SystemColors.Window
        Me._FUNC8_1_28.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._FUNC8_1_28, "_FUNC8_1_28")
        Me._FUNC8_1_28.ForeColor = System.Drawing.SystemColors.WindowText
        Me._FUNC8_1_28.Name = "_FUNC8_1_28"
        Me._FUNC8_1_29.AcceptsReturn = True
        Me._FUNC8_1_29.BackColor = System.Drawing.SystemColors.Window
        Me._FUNC8_1_29.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._FUNC8_1_29, "_FUNC8_1_29")
        Me._FUNC8_1_29.ForeColor = System.Drawing.SystemColors.WindowText
        Me._FUNC8_1_29.Name = "_FUNC8_1_29"
        Me._FUNC8_1_30.AcceptsReturn = True
        Me._FUNC8_1_30.BackColor = System.Drawing.SystemColors.Window
        Me._FUNC8_1_30.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._FUNC8_1_30, "_FUNC8_1_30")
        Me._FUNC8_1_30.ForeColor = System.Drawing.SystemColors.WindowText
        Me._FUNC8_1_30.Name = "_FUNC8_1_30"
        Me._FUNC8_1_31.AcceptsReturn = True
        Me._FUNC8_1_31.BackColor = System.Drawing.SystemColors.Window
        Me._FUNC8_1_31.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._FUNC8_1_31, "_FUNC8_1_31")
        Me._FUNC8_1_31.ForeColor = System.Drawing.SystemColors.WindowText
        Me._FUNC8_1_31.Name = "_FUNC8_1_31"


        Me._FUNC8_1_0.AcceptsReturn = True
        Me._FUNC8_1_0.BackColor = System.Drawing.SystemColors.Window
        Me._FUNC8_1_0.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._FUNC8_1_0, "_FUNC8_1_0")
        Me._FUNC8_1_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._FUNC8_1_0.Name = "_FUNC8_1_0"
        Me._FUNC8_1_1.AcceptsReturn = True
        Me._FUNC8_1_1.BackColor = System.Drawing.SystemColors.Window
        Me._FUNC8_1_1.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._FUNC8_1_1, "_FUNC8_1_1")
        Me._FUNC8_1_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._FUNC8_1_1.Name = "_FUNC8_1_1"
        Me._FUNC8_1_2.AcceptsReturn = True
        Me._FUNC8_1_2.BackColor = System.Drawing.SystemColors.Window
        Me._FUNC8_1_2.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._FUNC8_1_2, "_FUNC8_1_2")
        Me._FUNC8_1_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._FUNC8_1_2.Name = "_FUNC8_1_2"
        Me._FUNC8_1_3.AcceptsReturn = True
        Me._FUNC8_1_3.BackColor = System.Drawing.SystemColors.Window
        Me._FUNC8_1_3.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._FUNC8_1_3, "_FUNC8_1_3")
        Me._FUNC8_1_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me._FUNC8_1_3.Name = "_FUNC8_1_3"
        Me._FUNC8_1_4.AcceptsReturn = True
        Me._FUNC8_1_4.BackColor = System.Drawing.SystemColors.Window
        Me._FUNC8_1_4.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._FUNC8_1_4, "_FUNC8_1_4")
        Me._FUNC8_1_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me._FUNC8_1_4.Name = "_FUNC8_1_4"
        Me._FUNC8_1_5.AcceptsReturn = True
        Me._FUNC8_1_5.BackColor = System.Drawing.SystemColors.Window
        Me._FUNC8_1_5.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._FUNC8_1_5, "_FUNC8_1_5")
        Me._FUNC8_1_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me._FUNC8_1_5.Name = "_FUNC8_1_5"
        Me._FUNC8_1_6.AcceptsReturn = True
        Me._FUNC8_1_6.BackColor = System.Drawing.SystemColors.Window
        Me._FUNC8_1_6.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._FUNC8_1_6, "_FUNC8_1_6")
        Me._FUNC8_1_6.ForeColor = System.Drawing.SystemColors.WindowText
        Me._FUNC8_1_6.Name = "_FUNC8_1_6"
        Me._FUNC8_1_7.AcceptsReturn = True
        Me._FUNC8_1_7.BackColor = System.Drawing.SystemColors.Window
        Me._FUNC8_1_7.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._FUNC8_1_7, "_FUNC8_1_7")
        Me._FUNC8_1_7.ForeColor = System.Drawing.SystemColors.WindowText
        Me._FUNC8_1_7.Name = "_FUNC8_1_7"
        Me._FUNC8_1_8.AcceptsReturn = True
        Me._FUNC8_1_8.BackColor = System.Drawing.SystemColors.Window
        Me._FUNC8_1_8.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._FUNC8_1_8, "_FUNC8_1_8")
        Me._FUNC8_1_8.ForeColor = System.Drawing.SystemColors.WindowText
        Me._FUNC8_1_8.Name = "_FUNC8_1_8"
        Me._FUNC8_1_9.AcceptsReturn = True
        Me._FUNC8_1_9.BackColor = System.Drawing.SystemColors.Window
        Me._FUNC8_1_9.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._FUNC8_1_9, "_FUNC8_1_9")
        Me._FUNC8_1_9.ForeColor = System.Drawing.SystemColors.WindowText
        Me._FUNC8_1_9.Name = "_FUNC8_1_9"
        Me._FUNC8_1_10.AcceptsReturn = True
        Me._FUNC8_1_10.BackColor = System.Drawing.SystemColors.Window
        Me._FUNC8_1_10.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._FUNC8_1_10, "_FUNC8_1_10")
        Me._FUNC8_1_10.ForeColor = System.Drawing.SystemColors.WindowText
        Me._FUNC8_1_10.Name = "_FUNC8_1_10"
        Me._FUNC8_1_11.AcceptsReturn = True
        Me._FUNC8_1_11.BackColor = System.Drawing.SystemColors.Window
        Me._FUNC8_1_11.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._FUNC8_1_11, "_FUNC8_1_11")
        Me._FUNC8_1_11.ForeColor = System.Drawing.SystemColors.WindowText
        Me._FUNC8_1_11.Name = "_FUNC8_1_11"
        Me._FUNC8_1_12.AcceptsReturn = True
        Me._FUNC8_1_12.BackColor = System.Drawing.SystemColors.Window
        Me._FUNC8_1_12.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._FUNC8_1_12, "_FUNC8_1_12")
        Me._FUNC8_1_12.ForeColor = System.Drawing.SystemColors.WindowText
        Me._FUNC8_1_12.Name = "_FUNC8_1_12"
        Me._FUNC8_1_13.AcceptsReturn = True
        Me._FUNC8_1_13.BackColor = System.Drawing.SystemColors.Window
        Me._FUNC8_1_13.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._FUNC8_1_13, "_FUNC8_1_13")
        Me._FUNC8_1_13.ForeColor = System.Drawing.SystemColors.WindowText
        Me._FUNC8_1_13.Name = "_FUNC8_1_13"
        Me._FUNC8_1_14.AcceptsReturn = True
        Me._FUNC8_1_14.BackColor = System.Drawing.SystemColors.Window
        Me._FUNC8_1_14.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._FUNC8_1_14, "_FUNC8_1_14")
        Me._FUNC8_1_14.ForeColor = System.Drawing.SystemColors.WindowText
        Me._FUNC8_1_14.Name = "_FUNC8_1_14"
        Me._FUNC8_1_15.AcceptsReturn = True
        Me._FUNC8_1_15.BackColor = System.Drawing.SystemColors.Window
        Me._FUNC8_1_15.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._FUNC8_1_15, "_FUNC8_1_15")
        Me._FUNC8_1_15.ForeColor = System.Drawing.SystemColors.WindowText
        Me._FUNC8_1_15.Name = "_FUNC8_1_15"

        Me.Frame14.BackColor = System.Drawing.SystemColors.Control
        Me.Frame14.Controls.Add(Me._FUNC8_1_79)
        Me.Frame14.Controls.Add(Me._FUNC8_1_127)
        Me.Frame14.Controls.Add(Me._FUNC8_1_78)
        Me.Frame14.Controls.Add(Me._FUNC8_1_143)
        Me.Frame14.Controls.Add(Me._FUNC8_1_77)
        Me.Frame14.Controls.Add(Me._FUNC8_1_126)
        Me.Frame14.Controls.Add(Me._FUNC8_1_76)
        Me.Frame14.Controls.Add(Me._Label43_4)
        Me.Frame14.Controls.Add(Me._FUNC8_1_75)
        Me.Frame14.Controls.Add(Me._FUNC8_1_125)
        Me.Frame14.Controls.Add(Me._FUNC8_1_74)
        Me.Frame14.Controls.Add(Me._FUNC8_1_142)
        Me.Frame14.Controls.Add(Me._FUNC8_1_73)
        Me.Frame14.Controls.Add(Me._FUNC8_1_124)
        Me.Frame14.Controls.Add(Me._FUNC8_1_72)
        Me.Frame14.Controls.Add(Me._Label43_3)
        Me.Frame14.Controls.Add(Me._FUNC8_1_71)
        Me.Frame14.Controls.Add(Me._FUNC8_1_123)
        Me.Frame14.Controls.Add(Me._FUNC8_1_70)
        Me.Frame14.Controls.Add(Me._FUNC8_1_141)
        Me.Frame14.Controls.Add(Me._FUNC8_1_69)
        Me.Frame14.Controls.Add(Me._FUNC8_1_122)
        Me.Frame14.Controls.Add(Me._FUNC8_1_68)
        Me.Frame14.Controls.Add(Me._Label43_2)
        Me.Frame14.Controls.Add(Me._FUNC8_1_67)
        Me.Frame14.Controls.Add(Me._FUNC8_1_121)
        Me.Frame14.Controls.Add(Me._FUNC8_1_66)
        Me.Frame14.Controls.Add(Me._FUNC8_1_140)
        Me.Frame14.Controls.Add(Me._FUNC8_1_65)
        Me.Frame14.Controls.Add(Me._FUNC8_1_120)
        Me.Frame14.Controls.Add(Me._FUNC8_1_64)
        Me.Frame14.Controls.Add(Me._FUNC8_1_CHR_8)
        Me.Frame14.Controls.Add(Me._FUNC8_1_119)
        Me.Frame14.Controls.Add(Me._FUNC8_1_139)
        Me.Frame14.Controls.Add(Me._FUNC8_1_118)
        Me.Frame14.Controls.Add(Me._FUNC8_1_CHR_7)
        Me.Frame14.Controls.Add(Me._FUNC8_1_117)
        Me.Frame14.Controls.Add(Me._FUNC8_1_138)
        Me.Frame14.Controls.Add(Me._FUNC8_1_116)
        Me.Frame14.Controls.Add(Me._FUNC8_1_CHR_6)
        Me.Frame14.Controls.Add(Me._FUNC8_1_115)
        Me.Frame14.Controls.Add(Me._FUNC8_1_137)
        Me.Frame14.Controls.Add(Me._FUNC8_1_114)
        Me.Frame14.Controls.Add(Me._FUNC8_1_CHR_5)
        Me.Frame14.Controls.Add(Me._FUNC8_1_113)
        Me.Frame14.Controls.Add(Me._FUNC8_1_136)
        Me.Frame14.Controls.Add(Me._FUNC8_1_112)
        Me.Frame14.Controls.Add(Me._FUNC8_1_111)
        Me.Frame14.Controls.Add(Me._FUNC8_1_CHR_4)
        Me.Frame14.Controls.Add(Me._FUNC8_1_110)
        Me.Frame14.Controls.Add(Me._FUNC8_1_135)
        Me.Frame14.Controls.Add(Me._FUNC8_1_109)
        Me.Frame14.Controls.Add(Me._FUNC8_1_CHR_3)
        Me.Frame14.Controls.Add(Me._FUNC8_1_108)
        Me.Frame14.Controls.Add(Me._FUNC8_1_134)
        Me.Frame14.Controls.Add(Me._FUNC8_1_107)
        Me.Frame14.Controls.Add(Me._FUNC8_1_CHR_2)
        Me.Frame14.Controls.Add(Me._FUNC8_1_106)
        Me.Frame14.Controls.Add(Me._FUNC8_1_133)
        Me.Frame14.Controls.Add(Me._FUNC8_1_105)
        Me.Frame14.Controls.Add(Me._FUNC8_1_CHR_1)
        Me.Frame14.Controls.Add(Me._FUNC8_1_104)
        Me.Frame14.Controls.Add(Me._FUNC8_1_132)
        Me.Frame14.Controls.Add(Me._FUNC8_1_103)
        Me.Frame14.Controls.Add(Me._FUNC8_1_CHR_0)
        Me.Frame14.Controls.Add(Me._FUNC8_1_102)
        Me.Frame14.Controls.Add(Me._FUNC8_1_131)
        Me.Frame14.Controls.Add(Me._FUNC8_1_101)
        Me.Frame14.Controls.Add(Me._Label43_1)
        Me.Frame14.Controls.Add(Me._FUNC8_1_100)
        Me.Frame14.Controls.Add(Me._FUNC8_1_130)
        Me.Frame14.Controls.Add(Me._FUNC8_1_99)
        Me.Frame14.Controls.Add(Me._Label43_0)
        Me.Frame14.Controls.Add(Me._FUNC8_1_98)
        Me.Frame14.Controls.Add(Me._FUNC8_1_129)
        Me.Frame14.Controls.Add(Me._FUNC8_1_97)
        Me.Frame14.Controls.Add(Me.Label42)
        Me.Frame14.Controls.Add(Me._FUNC8_1_96)
        Me.Frame14.Controls.Add(Me._FUNC8_1_128)
        Me.Frame14.Controls.Add(Me._FUNC8_1_95)
        Me.Frame14.Controls.Add(Me.Label41)
        Me.Frame14.Controls.Add(Me._FUNC8_1_94)
        Me.Frame14.Controls.Add(Me.Label40)
        Me.Frame14.Controls.Add(Me._FUNC8_1_93)
        Me.Frame14.Controls.Add(Me.Label39)
        Me.Frame14.Controls.Add(Me._FUNC8_1_92)
        Me.Frame14.Controls.Add(Me._Label28_0)
        Me.Frame14.Controls.Add(Me._FUNC8_1_91)
        Me.Frame14.Controls.Add(Me._Label28_1)
        Me.Frame14.Controls.Add(Me._FUNC8_1_90)
        Me.Frame14.Controls.Add(Me._Label28_2)
        Me.Frame14.Controls.Add(Me._FUNC8_1_89)
        Me.Frame14.Controls.Add(Me._Label28_3)
        Me.Frame14.Controls.Add(Me._FUNC8_1_88)
        Me.Frame14.Controls.Add(Me._Label28_4)
        Me.Frame14.Controls.Add(Me._FUNC8_1_87)
        Me.Frame14.Controls.Add(Me._Label28_5)
        Me.Frame14.Controls.Add(Me._FUNC8_1_86)
        Me.Frame14.Controls.Add(Me._Label28_6)
        Me.Frame14.Controls.Add(Me._FUNC8_1_85)
        Me.Frame14.Controls.Add(Me._Label28_7)
        Me.Frame14.Controls.Add(Me._FUNC8_1_84)
        Me.Frame14.Controls.Add(Me._Label28_8)
        Me.Frame14.Controls.Add(Me._FUNC8_1_83)
        Me.Frame14.Controls.Add(Me._Label28_9)
        Me.Frame14.Controls.Add(Me._FUNC8_1_82)
        Me.Frame14.Controls.Add(Me._Label28_10)
        Me.Frame14.Controls.Add(Me._FUNC8_1_81)
        Me.Frame14.Controls.Add(Me._Label28_11)
        Me.Frame14.Controls.Add(Me._FUNC8_1_80)
        Me.Frame14.Controls.Add(Me._Label28_12)
        Me.Frame14.Controls.Add(Me._Label28_13)
        Me.Frame14.Controls.Add(Me._Label28_14)
        Me.Frame14.Controls.Add(Me._Label28_15)
        resources.ApplyResources(Me.Frame14, "Frame14")
        Me.Frame14.ForeColor = System.Drawing.Color.Blue
        Me.Frame14.Name = "Frame14"
        Me.Frame14.TabStop = False

        Me._FUNC8_1_79.AcceptsReturn = True
        Me._FUNC8_1_79.BackColor = System.Drawing.SystemColors.Window
        Me._FUNC8_1_79.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._FUNC8_1_79, "_FUNC8_1_79")
        Me._FUNC8_1_79.ForeColor = System.Drawing.SystemColors.WindowText
        Me._FUNC8_1_79.Name = "_FUNC8_1_79"
        Me._FUNC8_1_127.AcceptsReturn = True
        Me._FUNC8_1_127.BackColor = System.Drawing.SystemColors.Window
        Me._FUNC8_1_127.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._FUNC8_1_127, "_FUNC8_1_127")
        Me._FUNC8_1_127.ForeColor = System.Drawing.SystemColors.WindowText
        Me._FUNC8_1_127.Name = "_FUNC8_1_127"
        Me._FUNC8_1_78.AcceptsReturn = True
        Me._FUNC8_1_78.BackColor = System.Drawing.SystemColors.Window
        Me._FUNC8_1_78.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._FUNC8_1_78, "_FUNC8_1_78")
        Me._FUNC8_1_78.ForeColor = System.Drawing.SystemColors.WindowText
        Me._FUNC8_1_78.Name = "_FUNC8_1_78"
        Me._FUNC8_1_143.AcceptsReturn = True
        Me._FUNC8_1_143.BackColor = System.Drawing.SystemColors.Window
        Me._FUNC8_1_143.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._FUNC8_1_143, "_FUNC8_1_143")
        Me._FUNC8_1_143.ForeColor = System.Drawing.SystemColors.WindowText
        Me._FUNC8_1_143.Name = "_FUNC8_1_143"
        Me._FUNC8_1_77.AcceptsReturn = True
        Me._FUNC8_1_77.BackColor = System.Drawing.SystemColors.Window
        Me._FUNC8_1_77.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._FUNC8_1_77, "_FUNC8_1_77")
        Me._FUNC8_1_77.ForeColor = System.Drawing.SystemColors.WindowText
        Me._FUNC8_1_77.Name = "_FUNC8_1_77"
        Me._FUNC8_1_126.AcceptsReturn = True
        Me._FUNC8_1_126.BackColor = System.Drawing.SystemColors.Window
        Me._FUNC8_1_126.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._FUNC8_1_126, "_FUNC8_1_126")
        Me._FUNC8_1_126.ForeColor = System.Drawing.SystemColors.WindowText
        Me._FUNC8_1_126.Name = "_FUNC8_1_126"
        Me._FUNC8_1_76.AcceptsReturn = True
        Me._FUNC8_1_76.BackColor = System.Drawing.SystemColors.Window
        Me._FUNC8_1_76.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._FUNC8_1_76, "_FUNC8_1_76")
        Me._FUNC8_1_76.ForeColor = System.Drawing.SystemColors.WindowText
        Me._FUNC8_1_76.Name = "_FUNC8_1_76"
        resources.ApplyResources(Me._Label43_4, "_Label43_4")
        Me._Label43_4.BackColor = System.Drawing.SystemColors.Control
        Me._Label43_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label43_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label43_4.Name = "_Label43_4"
        Me._FUNC8_1_75.AcceptsReturn = True
        Me._FUNC8_1_75.BackColor = System.Drawing.SystemColors.Window
        Me._FUNC8_1_75.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._FUNC8_1_75, "_FUNC8_1_75")
        Me._FUNC8_1_75.ForeColor = System.Drawing.SystemColors.WindowText
        Me._FUNC8_1_75.Name = "_FUNC8_1_75"
        Me._FUNC8_1_125.AcceptsReturn = True
        Me._FUNC8_1_125.BackColor = System.Drawing.SystemColors.Window
        Me._FUNC8_1_125.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._FUNC8_1_125, "_FUNC8_1_125")
        Me._FUNC8_1_125.ForeColor = System.Drawing.SystemColors.WindowText
        Me._FUNC8_1_125.Name = "_FUNC8_1_125"
        Me._FUNC8_1_74.AcceptsReturn = True
        Me._FUNC8_1_74.BackColor = System.Drawing.SystemColors.Window
        Me._FUNC8_1_74.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._FUNC8_1_74, "_FUNC8_1_74")
        Me._FUNC8_1_74.ForeColor = System.Drawing.SystemColors.WindowText
        Me._FUNC8_1_74.Name = "_FUNC8_1_74"
        Me._FUNC8_1_142.AcceptsReturn = True
        Me._FUNC8_1_142.BackColor = System.Drawing.SystemColors.Window
        Me._FUNC8_1_142.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._FUNC8_1_142, "_FUNC8_1_142")
        Me._FUNC8_1_142.ForeColor = System.Drawing.SystemColors.WindowText
        Me._FUNC8_1_142.Name = "_FUNC8_1_142"
        Me._FUNC8_1_73.AcceptsReturn = True
        Me._FUNC8_1_73.BackColor = System.Drawing.SystemColors.Window
        Me._FUNC8_1_73.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._FUNC8_1_73, "_FUNC8_1_73")
        Me._FUNC8_1_73.ForeColor = System.Drawing.SystemColors.WindowText
        Me._FUNC8_1_73.Name = "_FUNC8_1_73"
        Me._FUNC8_1_124.AcceptsReturn = True
        Me._FUNC8_1_124.BackColor = System.Drawing.SystemColors.Window
        Me._FUNC8_1_124.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._FUNC8_1_124, "_FUNC8_1_124")
        Me._FUNC8_1_124.ForeColor = System.Drawing.SystemColors.WindowText
        Me._FUNC8_1_124.Name = "_FUNC8_1_124"
        Me._FUNC8_1_72.AcceptsReturn = True
        Me._FUNC8_1_72.BackColor = System.Drawing.SystemColors.Window
        Me._FUNC8_1_72.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._FUNC8_1_72, "_FUNC8_1_72")
        Me._FUNC8_1_72.ForeColor = System.Drawing.SystemColors.WindowText
        Me._FUNC8_1_72.Name = "_FUNC8_1_72"
        resources.ApplyResources(Me._Label43_3, "_Label43_3")
        Me._Label43_3.BackColor = System.Drawing.SystemColors.Control
        Me._Label43_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label43_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label43_3.Name = "_Label43_3"
        Me._FUNC8_1_71.AcceptsReturn = True
        Me._FUNC8_1_71.BackColor = System.Drawing.SystemColors.Window
        Me._FUNC8_1_71.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._FUNC8_1_71, "_FUNC8_1_71")
        Me._FUNC8_1_71.ForeColor = System.Drawing.SystemColors.WindowText
        Me._FUNC8_1_71.Name = "_FUNC8_1_71"
        Me._FUNC8_1_123.AcceptsReturn = True
        Me._FUNC8_1_123.BackColor = System.Drawing.SystemColors.Window
        Me._FUNC8_1_123.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._FUNC8_1_123, "_FUNC8_1_123")
        Me._FUNC8_1_123.ForeColor = System.Drawing.SystemColors.WindowText
        Me._FUNC8_1_123.Name = "_FUNC8_1_123"
        Me._FUNC8_1_70.AcceptsReturn = True
        Me._FUNC8_1_70.BackColor = System.Drawing.SystemColors.Window
        Me._FUNC8_1_70.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._FUNC8_1_70, "_FUNC8_1_70")
        Me._FUNC8_1_70.ForeColor = System.Drawing.SystemColors.WindowText
        Me._FUNC8_1_70.Name = "_FUNC8_1_70"
        Me._FUNC8_1_141.AcceptsReturn = True
        Me._FUNC8_1_141.BackColor = System.Drawing.SystemColors.Window
        Me._FUNC8_1_141.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._FUNC8_1_141, "_FUNC8_1_141")
        Me._FUNC8_1_141.ForeColor = System.Drawing.SystemColors.WindowText
        Me._FUNC8_1_141.Name = "_FUNC8_1_141"
        Me._FUNC8_1_69.AcceptsReturn = True
        Me._FUNC8_1_69.BackColor = System.Drawing.SystemColors.Window
        Me._FUNC8_1_69.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._FUNC8_1_69, "_FUNC8_1_69")
        Me._FUNC8_1_69.ForeColor = System.Drawing.SystemColors.WindowText
        Me._FUNC8_1_69.Name = "_FUNC8_1_69"
        Me._FUNC8_1_122.AcceptsReturn = True
        Me._FUNC8_1_122.BackColor = System.Drawing.SystemColors.Window
        Me._FUNC8_1_122.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._FUNC8_1_122, "_FUNC8_1_122")
        Me._FUNC8_1_122.ForeColor = System.Drawing.SystemColors.WindowText
        Me._FUNC8_1_122.Name = "_FUNC8_1_122"
        Me._FUNC8_1_68.AcceptsReturn = True
        Me._FUNC8_1_68.BackColor = System.Drawing.SystemColors.Window
        Me._FUNC8_1_68.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._FUNC8_1_68, "_FUNC8_1_68")
        Me._FUNC8_1_68.ForeColor = System.Drawing.SystemColors.WindowText
        Me._FUNC8_1_68.Name = "_FUNC8_1_68"
        resources.ApplyResources(Me._Label43_2, "_Label43_2")
        Me._Label43_2.BackColor = System.Drawing.SystemColors.Control
        Me._Label43_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label43_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label43_2.Name = "_Label43_2"
        Me._FUNC8_1_67.AcceptsReturn = True
        Me._FUNC8_1_67.BackColor = System.Drawing.SystemColors.Window
        Me._FUNC8_1_67.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._FUNC8_1_67, "_FUNC8_1_67")
        Me._FUNC8_1_67.ForeColor = System.Drawing.SystemColors.WindowText
        Me._FUNC8_1_67.Name = "_FUNC8_1_67"
        Me._FUNC8_1_121.AcceptsReturn = True
        Me._FUNC8_1_121.BackColor = System.Drawing.SystemColors.Window
        Me._FUNC8_1_121.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._FUNC8_1_121, "_FUNC8_1_121")
        Me._FUNC8_1_121.ForeColor = System.Drawing.SystemColors.WindowText
        Me._FUNC8_1_121.Name = "_FUNC8_1_121"
        Me._FUNC8_1_66.AcceptsReturn = True
        Me._FUNC8_1_66.BackColor = System.Drawing.SystemColors.Window
        Me._FUNC8_1_66.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._FUNC8_1_66, "_FUNC8_1_66")
        Me._FUNC8_1_66.ForeColor = System.Drawing.SystemColors.WindowText
        Me._FUNC8_1_66.Name = "_FUNC8_1_66"
        Me._FUNC8_1_140.AcceptsReturn = True
        Me._FUNC8_1_140.BackColor = System.Drawing.SystemColors.Window
        Me._FUNC8_1_140.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._FUNC8_1_140, "_FUNC8_1_140")
        Me._FUNC8_1_140.ForeColor = System.Drawing.SystemColors.WindowText
        Me._FUNC8_1_140.Name = "_FUNC8_1_140"
        Me._FUNC8_1_65.AcceptsReturn = True
        Me._FUNC8_1_65.BackColor = System.Drawing.SystemColors.Window
        Me._FUNC8_1_65.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._FUNC8_1_65, "_FUNC8_1_65")
        Me._FUNC8_1_65.ForeColor = System.Drawing.SystemColors.WindowText
        Me._FUNC8_1_65.Name = "_FUNC8_1_65"
        Me._FUNC8_1_120.AcceptsReturn = True
        Me._FUNC8_1_120.BackColor = System.Drawing.SystemColors.Window
        Me._FUNC8_1_120.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._FUNC8_1_120, "_FUNC8_1_120")
        Me._FUNC8_1_120.ForeColor = System.Drawing.SystemColors.WindowText
        Me._FUNC8_1_120.Name = "_FUNC8_1_120"
        Me._FUNC8_1_64.AcceptsReturn = True
        Me._FUNC8_1_64.BackColor = System.Drawing.SystemColors.Window
        Me._FUNC8_1_64.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._FUNC8_1_64, "_FUNC8_1_64")
        Me._FUNC8_1_64.ForeColor = System.Drawing.SystemColors.WindowText
        Me._FUNC8_1_64.Name = "_FUNC8_1_64"
        Me._FUNC8_1_CHR_8.BackColor = System.Drawing.Color.Yellow
        Me._FUNC8_1_CHR_8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._FUNC8_1_CHR_8.CausesValidation = False
        resources.ApplyResources(Me._FUNC8_1_CHR_8, "_FUNC8_1_CHR_8")
        Me._FUNC8_1_CHR_8.Name = "_FUNC8_1_CHR_8"
        Me._FUNC8_1_CHR_8.ReadOnly = True
        Me._FUNC8_1_CHR_8.TabStop = False
        Me._FUNC8_1_119.AcceptsReturn = True
        Me._FUNC8_1_119.BackColor = System.Drawing.SystemColors.Window
        Me._FUNC8_1_119.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._FUNC8_1_119, "_FUNC8_1_119")
        Me._FUNC8_1_119.ForeColor = System.Drawing.SystemColors.WindowText
        Me._FUNC8_1_119.Name = "_FUNC8_1_119"
        Me._FUNC8_1_139.AcceptsReturn = True
        Me._FUNC8_1_139.BackColor = System.Drawing.SystemColors.Window
        Me._FUNC8_1_139.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._FUNC8_1_139, "_FUNC8_1_139")
        Me._FUNC8_1_139.ForeColor = System.Drawing.SystemColors.WindowText
        Me._FUNC8_1_139.Name = "_FUNC8_1_139"
        Me._FUNC8_1_118.AcceptsReturn = True
        Me._FUNC8_1_118.BackColor = System.Drawing.SystemColors.Window
        Me._FUNC8_1_118.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._FUNC8_1_118, "_FUNC8_1_118")
        Me._FUNC8_1_118.ForeColor = System.Drawing.SystemColors.WindowText
        Me._FUNC8_1_118.Name = "_FUNC8_1_118"
        Me._FUNC8_1_CHR_7.BackColor = System.Drawing.Color.Yellow
        Me._FUNC8_1_CHR_7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._FUNC8_1_CHR_7.CausesValidation = False
        resources.ApplyResources(Me._FUNC8_1_CHR_7, "_FUNC8_1_CHR_7")
        Me._FUNC8_1_CHR_7.Name = "_FUNC8_1_CHR_7"
        Me._FUNC8_1_CHR_7.ReadOnly = True
        Me._FUNC8_1_CHR_7.TabStop = False
        Me._FUNC8_1_117.AcceptsReturn = True
        Me._FUNC8_1_117.BackColor = System.Drawing.SystemColors.Window
        Me._FUNC8_1_117.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._FUNC8_1_117, "_FUNC8_1_117")
        Me._FUNC8_1_117.ForeColor = System.Drawing.SystemColors.WindowText
        Me._FUNC8_1_117.Name = "_FUNC8_1_117"
        Me._FUNC8_1_138.AcceptsReturn = True
        Me._FUNC8_1_138.BackColor = System.Drawing.SystemColors.Window
        Me._FUNC8_1_138.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._FUNC8_1_138, "_FUNC8_1_138")
        Me._FUNC8_1_138.ForeColor = System.Drawing.SystemColors.WindowText
        Me._FUNC8_1_138.Name = "_FUNC8_1_138"
        Me._FUNC8_1_116.AcceptsReturn = True
        Me._FUNC8_1_116.BackColor = System.Drawing.SystemColors.Window
        Me._FUNC8_1_116.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._FUNC8_1_116, "_FUNC8_1_116")
        Me._FUNC8_1_116.ForeColor = System.Drawing.SystemColors.WindowText
        Me._FUNC8_1_116.Name = "_FUNC8_1_116"
        Me._FUNC8_1_CHR_6.BackColor = System.Drawing.Color.Yellow
        Me._FUNC8_1_CHR_6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._FUNC8_1_CHR_6.CausesValidation = False
        resources.ApplyResources(Me._FUNC8_1_CHR_6, "_FUNC8_1_CHR_6")
        Me._FUNC8_1_CHR_6.Name = "_FUNC8_1_CHR_6"
        Me._FUNC8_1_CHR_6.ReadOnly = True
        Me._FUNC8_1_CHR_6.TabStop = False
        Me._FUNC8_1_115.AcceptsReturn = True
        Me._FUNC8_1_115.BackColor = System.Drawing.SystemColors.Window
        Me._FUNC8_1_115.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._FUNC8_1_115, "_FUNC8_1_115")
        Me._FUNC8_1_115.ForeColor = System.Drawing.SystemColors.WindowText
        Me._FUNC8_1_115.Name = "_FUNC8_1_115"
        Me._FUNC8_1_137.AcceptsReturn = True
        Me._FUNC8_1_137.BackColor = System.Drawing.SystemColors.Window
        Me._FUNC8_1_137.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._FUNC8_1_137, "_FUNC8_1_137")
        Me._FUNC8_1_137.ForeColor = System.Drawing.SystemColors.WindowText
        Me._FUNC8_1_137.Name = "_FUNC8_1_137"
        Me._FUNC8_1_114.AcceptsReturn = True
        Me._FUNC8_1_114.BackColor = System.Drawing.SystemColors.Window
        Me._FUNC8_1_114.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._FUNC8_1_114, "_FUNC8_1_114")
        Me._FUNC8_1_114.ForeColor = System.Drawing.SystemColors.WindowText
        Me._FUNC8_1_114.Name = "_FUNC8_1_114"
        Me._FUNC8_1_CHR_5.BackColor = System.Drawing.Color.Yellow
        Me._FUNC8_1_CHR_5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._FUNC8_1_CHR_5.CausesValidation = False
        resources.ApplyResources(Me._FUNC8_1_CHR_5, "_FUNC8_1_CHR_5")
        Me._FUNC8_1_CHR_5.Name = "_FUNC8_1_CHR_5"
        Me._FUNC8_1_CHR_5.ReadOnly = True
        Me._FUNC8_1_CHR_5.TabStop = False
        Me._FUNC8_1_113.AcceptsReturn = True
        Me._FUNC8_1_113.BackColor = System.Drawing.SystemColors.Window
        Me._FUNC8_1_113.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._FUNC8_1_113, "_FUNC8_1_113")
        Me._FUNC8_1_113.ForeColor = System.Drawing.SystemColors.WindowText
        Me._FUNC8_1_113.Name = "_FUNC8_1_113"
        Me._FUNC8_1_136.AcceptsReturn = True
        Me._FUNC8_1_136.BackColor = System.Drawing.SystemColors.Window
        Me._FUNC8_1_136.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._FUNC8_1_136, "_FUNC8_1_136")
        Me._FUNC8_1_136.ForeColor = System.Drawing.SystemColors.WindowText
        Me._FUNC8_1_136.Name = "_FUNC8_1_136"
        Me._FUNC8_1_112.AcceptsReturn = True
        Me._FUNC8_1_112.BackColor = System.Drawing.SystemColors.Window
        Me._FUNC8_1_112.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._FUNC8_1_112, "_FUNC8_1_112")
        Me._FUNC8_1_112.ForeColor = System.Drawing.SystemColors.WindowText
        Me._FUNC8_1_112.Name = "_FUNC8_1_112"
        Me._FUNC8_1_111.AcceptsReturn = True
        Me._FUNC8_1_111.BackColor = System.Drawing.SystemColors.Window
        Me._FUNC8_1_111.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._FUNC8_1_111, "_FUNC8_1_111")
        Me._FUNC8_1_111.ForeColor = System.Drawing.SystemColors.WindowText
        Me._FUNC8_1_111.Name = "_FUNC8_1_111"
        Me._FUNC8_1_CHR_4.BackColor = System.Drawing.Color.Yellow
        Me._FUNC8_1_CHR_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._FUNC8_1_CHR_4.CausesValidation = False
        resources.ApplyResources(Me._FUNC8_1_CHR_4, "_FUNC8_1_CHR_4")
        Me._FUNC8_1_CHR_4.Name = "_FUNC8_1_CHR_4"
        Me._FUNC8_1_CHR_4.ReadOnly = True
        Me._FUNC8_1_CHR_4.TabStop = False
        Me._FUNC8_1_110.AcceptsReturn = True
        Me._FUNC8_1_110.BackColor = System.Drawing.SystemColors.Window
        Me._FUNC8_1_110.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._FUNC8_1_110, "_FUNC8_1_110")
        Me._FUNC8_1_110.ForeColor = System.Drawing.SystemColors.WindowText
        Me._FUNC8_1_110.Name = "_FUNC8_1_110"
        Me._FUNC8_1_135.AcceptsReturn = True
        Me._FUNC8_1_135.BackColor = System.Drawing.SystemColors.Window
        Me._FUNC8_1_135.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._FUNC8_1_135, "_FUNC8_1_135")
        Me._FUNC8_1_135.ForeColor = System.Drawing.SystemColors.WindowText
        Me._FUNC8_1_135.Name = "_FUNC8_1_135"
        Me._FUNC8_1_109.AcceptsReturn = True
        Me._FUNC8_1_109.BackColor = System.Drawing.SystemColors.Window
        Me._FUNC8_1_109.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._FUNC8_1_109, "_FUNC8_1_109")
        Me._FUNC8_1_109.ForeColor = System.Drawing.SystemColors.WindowText
        Me._FUNC8_1_109.Name = "_FUNC8_1_109"
        Me._FUNC8_1_CHR_3.BackColor = System.Drawing.Color.Yellow
        Me._FUNC8_1_CHR_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._FUNC8_1_CHR_3.CausesValidation = False
        resources.ApplyResources(Me._FUNC8_1_CHR_3, "_FUNC8_1_CHR_3")
        Me._FUNC8_1_CHR_3.Name = "_FUNC8_1_CHR_3"
        Me._FUNC8_1_CHR_3.ReadOnly = True
        Me._FUNC8_1_CHR_3.TabStop = False
        Me._FUNC8_1_108.AcceptsReturn = True
        Me._FUNC8_1_108.BackColor = System.Drawing.SystemColors.Window
        Me._FUNC8_1_108.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._FUNC8_1_108, "_FUNC8_1_108")
        Me._FUNC8_1_108.ForeColor = System.Drawing.SystemColors.WindowText
        Me._FUNC8_1_108.Name = "_FUNC8_1_108"
        Me._FUNC8_1_134.AcceptsReturn = True
        Me._FUNC8_1_134.BackColor = System.Drawing.SystemColors.Window
        Me._FUNC8_1_134.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._FUNC8_1_134, "_FUNC8_1_134")
        Me._FUNC8_1_134.ForeColor = System.Drawing.SystemColors.WindowText
        Me._FUNC8_1_134.Name = "_FUNC8_1_134"
        Me._FUNC8_1_107.AcceptsReturn = True
        Me._FUNC8_1_107.BackColor = System.Drawing.SystemColors.Window
        Me._FUNC8_1_107.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._FUNC8_1_107, "_FUNC8_1_107")
        Me._FUNC8_1_107.ForeColor = System.Drawing.SystemColors.WindowText
        Me._FUNC8_1_107.Name = "_FUNC8_1_107"
        Me._FUNC8_1_CHR_2.BackColor = System.Drawing.Color.Yellow
        Me._FUNC8_1_CHR_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._FUNC8_1_CHR_2.CausesValidation = False
        resources.ApplyResources(Me._FUNC8_1_CHR_2, "_FUNC8_1_CHR_2")
        Me._FUNC8_1_CHR_2.Name = "_FUNC8_1_CHR_2"
        Me._FUNC8_1_CHR_2.ReadOnly = True
        Me._FUNC8_1_CHR_2.TabStop = False
        Me._FUNC8_1_106.AcceptsReturn = True
        Me._FUNC8_1_106.BackColor = System.Drawing.SystemColors.Window
        Me._FUNC8_1_106.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._FUNC8_1_106, "_FUNC8_1_106")
        Me._FUNC8_1_106.ForeColor = System.Drawing.SystemColors.WindowText
        Me._FUNC8_1_106.Name = "_FUNC8_1_106"
        Me._FUNC8_1_133.AcceptsReturn = True
        Me._FUNC8_1_133.BackColor = System.Drawing.SystemColors.Window
        Me._FUNC8_1_133.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._FUNC8_1_133, "_FUNC8_1_133")
        Me._FUNC8_1_133.ForeColor = System.Drawing.SystemColors.WindowText
        Me._FUNC8_1_133.Name = "_FUNC8_1_133"
        Me._FUNC8_1_105.AcceptsReturn = True
        Me._FUNC8_1_105.BackColor = System.Drawing.SystemColors.Window
        Me._FUNC8_1_105.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._FUNC8_1_105, "_FUNC8_1_105")
        Me._FUNC8_1_105.ForeColor = System.Drawing.SystemColors.WindowText
        Me._FUNC8_1_105.Name = "_FUNC8_1_105"
        Me._FUNC8_1_CHR_1.BackColor = System.Drawing.Color.Yellow
        Me._FUNC8_1_CHR_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._FUNC8_1_CHR_1.CausesValidation = False
        resources.ApplyResources(Me._FUNC8_1_CHR_1, "_FUNC8_1_CHR_1")
        Me._FUNC8_1_CHR_1.Name = "_FUNC8_1_CHR_1"
        Me._FUNC8_1_CHR_1.ReadOnly = True
        Me._FUNC8_1_CHR_1.TabStop = False
        Me._FUNC8_1_104.AcceptsReturn = True
        Me._FUNC8_1_104.BackColor = System.Drawing.SystemColors.Window
        Me._FUNC8_1_104.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._FUNC8_1_104, "_FUNC8_1_104")
        Me._FUNC8_1_104.ForeColor = System.Drawing.SystemColors.WindowText
        Me._FUNC8_1_104.Name = "_FUNC8_1_104"
        Me._FUNC8_1_132.AcceptsReturn = True
        Me._FUNC8_1_132.BackColor = System.Drawing.SystemColors.Window
        Me._FUNC8_1_132.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._FUNC8_1_132, "_FUNC8_1_132")
        Me._FUNC8_1_132.ForeColor = System.Drawing.SystemColors.WindowText
        Me._FUNC8_1_132.Name = "_FUNC8_1_132"
        Me._FUNC8_1_103.AcceptsReturn = True
        Me._FUNC8_1_103.BackColor = System.Drawing.SystemColors.Window
        Me._FUNC8_1_103.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._FUNC8_1_103, "_FUNC8_1_103")
        Me._FUNC8_1_103.ForeColor = System.Drawing.SystemColors.WindowText
        Me._FUNC8_1_103.Name = "_FUNC8_1_103"
        Me._FUNC8_1_CHR_0.BackColor = System.Drawing.Color.Yellow
        Me._FUNC8_1_CHR_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._FUNC8_1_CHR_0.CausesValidation = False
        resources.ApplyResources(Me._FUNC8_1_CHR_0, "_FUNC8_1_CHR_0")
        Me._FUNC8_1_CHR_0.Name = "_FUNC8_1_CHR_0"
        Me._FUNC8_1_CHR_0.ReadOnly = True
        Me._FUNC8_1_CHR_0.TabStop = False
        Me._FUNC8_1_102.AcceptsReturn = True
        Me._FUNC8_1_102.BackColor = System.Drawing.SystemColors.Window
        Me._FUNC8_1_102.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._FUNC8_1_102, "_FUNC8_1_102")
        Me._FUNC8_1_102.ForeColor = System.Drawing.SystemColors.WindowText
        Me._FUNC8_1_102.Name = "_FUNC8_1_102"
        Me._FUNC8_1_131.AcceptsReturn = True
        Me._FUNC8_1_131.BackColor = System.Drawing.SystemColors.Window
        Me._FUNC8_1_131.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._FUNC8_1_131, "_FUNC8_1_131")
        Me._FUNC8_1_131.ForeColor = System.Drawing.SystemColors.WindowText
        Me._FUNC8_1_131.Name = "_FUNC8_1_131"
        Me._FUNC8_1_101.AcceptsReturn = True
        Me._FUNC8_1_101.BackColor = System.Drawing.SystemColors.Window
        Me._FUNC8_1_101.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._FUNC8_1_101, "_FUNC8_1_101")
        Me._FUNC8_1_101.ForeColor = System.Drawing.SystemColors.WindowText
        Me._FUNC8_1_101.Name = "_FUNC8_1_101"
        resources.ApplyResources(Me._Label43_1, "_Label43_1")
        Me._Label43_1.BackColor = System.Drawing.SystemColors.Control
        Me._Label43_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label43_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label43_1.Name = "_Label43_1"
        Me._FUNC8_1_100.AcceptsReturn = True
        Me._FUNC8_1_100.BackColor = System.Drawing.SystemColors.Window
        Me._FUNC8_1_100.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._FUNC8_1_100, "_FUNC8_1_100")
        Me._FUNC8_1_100.ForeColor = System.Drawing.SystemColors.WindowText
        Me._FUNC8_1_100.Name = "_FUNC8_1_100"
        Me._FUNC8_1_130.AcceptsReturn = True
        Me._FUNC8_1_130.BackColor = System.Drawing.SystemColors.Window
        Me._FUNC8_1_130.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._FUNC8_1_130, "_FUNC8_1_130")
        Me._FUNC8_1_130.ForeColor = System.Drawing.SystemColors.WindowText
        Me._FUNC8_1_130.Name = "_FUNC8_1_130"
        Me._FUNC8_1_99.AcceptsReturn = True
        Me._FUNC8_1_99.BackColor = System.Drawing.SystemColors.Window
        Me._FUNC8_1_99.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._FUNC8_1_99, "_FUNC8_1_99")
        Me._FUNC8_1_99.ForeColor = System.Drawing.SystemColors.WindowText
        Me._FUNC8_1_99.Name = "_FUNC8_1_99"
        resources.ApplyResources(Me._Label43_0, "_Label43_0")
        Me._Label43_0.BackColor = System.Drawing.SystemColors.Control
        Me._Label43_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label43_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label43_0.Name = "_Label43_0"
        Me._FUNC8_1_98.AcceptsReturn = True
        Me._FUNC8_1_98.BackColor = System.Drawing.SystemColors.Window
        Me._FUNC8_1_98.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._FUNC8_1_98, "_FUNC8_1_98")
        Me._FUNC8_1_98.ForeColor = System.Drawing.SystemColors.WindowText
        Me._FUNC8_1_98.Name = "_FUNC8_1_98"
        Me._FUNC8_1_129.AcceptsReturn = True
        Me._FUNC8_1_129.BackColor = System.Drawing.SystemColors.Window
        Me._FUNC8_1_129.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._FUNC8_1_129, "_FUNC8_1_129")
        Me._FUNC8_1_129.ForeColor = System.Drawing.SystemColors.WindowText
        Me._FUNC8_1_129.Name = "_FUNC8_1_129"
        Me._FUNC8_1_97.AcceptsReturn = True
        Me._FUNC8_1_97.BackColor = System.Drawing.SystemColors.Window
        Me._FUNC8_1_97.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._FUNC8_1_97, "_FUNC8_1_97")
        Me._FUNC8_1_97.ForeColor = System.Drawing.SystemColors.WindowText
        Me._FUNC8_1_97.Name = "_FUNC8_1_97"
        resources.ApplyResources(Me.Label42, "Label42")
        Me.Label42.BackColor = System.Drawing.SystemColors.Control
        Me.Label42.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label42.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label42.Name = "Label42"
        Me._FUNC8_1_96.AcceptsReturn = True
        Me._FUNC8_1_96.BackColor = System.Drawing.SystemColors.Window
        Me._FUNC8_1_96.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._FUNC8_1_96, "_FUNC8_1_96")
        Me._FUNC8_1_96.ForeColor = System.Drawing.SystemColors.WindowText
        Me._FUNC8_1_96.Name = "_FUNC8_1_96"
        Me._FUNC8_1_128.AcceptsReturn = True
        Me._FUNC8_1_128.BackColor = System.Drawing.SystemColors.Window
        Me._FUNC8_1_128.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._FUNC8_1_128, "_FUNC8_1_128")
        Me._FUNC8_1_128.ForeColor = System.Drawing.SystemColors.WindowText
        Me._FUNC8_1_128.Name = "_FUNC8_1_128"
        Me._FUNC8_1_95.AcceptsReturn = True
        Me._FUNC8_1_95.BackColor = System.Drawing.SystemColors.Window
        Me._FUNC8_1_95.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._FUNC8_1_95, "_FUNC8_1_95")
        Me._FUNC8_1_95.ForeColor = System.Drawing.SystemColors.WindowText
        Me._FUNC8_1_95.Name = "_FUNC8_1_95"
        resources.ApplyResources(Me.Label41, "Label41")
        Me.Label41.BackColor = System.Drawing.SystemColors.Control
        Me.Label41.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label41.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label41.Name = "Label41"
        Me._FUNC8_1_94.AcceptsReturn = True
        Me._FUNC8_1_94.BackColor = System.Drawing.SystemColors.Window
        Me._FUNC8_1_94.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._FUNC8_1_94, "_FUNC8_1_94")
        Me._FUNC8_1_94.ForeColor = System.Drawing.SystemColors.WindowText
        Me._FUNC8_1_94.Name = "_FUNC8_1_94"
        resources.ApplyResources(Me.Label40, "Label40")
        Me.Label40.BackColor = System.Drawing.SystemColors.Control
        Me.Label40.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label40.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label40.Name = "Label40"
        Me._FUNC8_1_93.AcceptsReturn = True
        Me._FUNC8_1_93.BackColor = System.Drawing.SystemColors.Window
        Me._FUNC8_1_93.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._FUNC8_1_93, "_FUNC8_1_93")
        Me._FUNC8_1_93.ForeColor = System.Drawing.SystemColors.WindowText
        Me._FUNC8_1_93.Name = "_FUNC8_1_93"
        resources.ApplyResources(Me.Label39, "Label39")
        Me.Label39.BackColor = System.Drawing.SystemColors.Control
        Me.Label39.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label39.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label39.Name = "Label39"
        Me._FUNC8_1_92.AcceptsReturn = True
        Me._FUNC8_1_92.BackColor = System.Drawing.SystemColors.Window
        Me._FUNC8_1_92.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._FUNC8_1_92, "_FUNC8_1_92")
        Me._FUNC8_1_92.ForeColor = System.Drawing.SystemColors.WindowText
        Me._FUNC8_1_92.Name = "_FUNC8_1_92"
        resources.ApplyResources(Me._Label28_0, "_Label28_0")
        Me._Label28_0.BackColor = System.Drawing.SystemColors.Control
        Me._Label28_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label28_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label28_0.Name = "_Label28_0"
        Me._FUNC8_1_91.AcceptsReturn = True
        Me._FUNC8_1_91.BackColor = System.Drawing.SystemColors.Window
        Me._FUNC8_1_91.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._FUNC8_1_91, "_FUNC8_1_91")
        Me._FUNC8_1_91.ForeColor = System.Drawing.SystemColors.WindowText
        Me._FUNC8_1_91.Name = "_FUNC8_1_91"
        resources.ApplyResources(Me._Label28_1, "_Label28_1")
        Me._Label28_1.BackColor = System.Drawing.SystemColors.Control
        Me._Label28_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label28_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label28_1.Name = "_Label28_1"
        Me._FUNC8_1_90.AcceptsReturn = True
        Me._FUNC8_1_90.BackColor = System.Drawing.SystemColors.Window
        Me._FUNC8_1_90.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._FUNC8_1_90, "_FUNC8_1_90")
        Me._FUNC8_1_90.ForeColor = System.Drawing.SystemColors.WindowText
        Me._FUNC8_1_90.Name = "_FUNC8_1_90"
        resources.ApplyResources(Me._Label28_2, "_Label28_2")
        Me._Label28_2.BackColor = System.Drawing.SystemColors.Control
        Me._Label28_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label28_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label28_2.Name = "_Label28_2"
        Me._FUNC8_1_89.AcceptsReturn = True
        Me._FUNC8_1_89.BackColor = System.Drawing.SystemColors.Window
        Me._FUNC8_1_89.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._FUNC8_1_89, "_FUNC8_1_89")
        Me._FUNC8_1_89.ForeColor = System.Drawing.SystemColors.WindowText

    End Sub

End Class
