Partial Class frmOptions
    Inherits System.Windows.Forms.Form

    Friend WithEvents rbRev010 As System.Windows.Forms.RadioButton
    Friend WithEvents rbFor010 As System.Windows.Forms.RadioButton
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents GroupBox12 As System.Windows.Forms.GroupBox
    Friend WithEvents rbEither009 As System.Windows.Forms.RadioButton
    Friend WithEvents rbRev009 As System.Windows.Forms.RadioButton
    Friend WithEvents rbFor009 As System.Windows.Forms.RadioButton
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    Friend WithEvents rbEither008 As System.Windows.Forms.RadioButton
    Friend WithEvents rbRev008 As System.Windows.Forms.RadioButton
    Friend WithEvents rbFor008 As System.Windows.Forms.RadioButton
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents rbEither007 As System.Windows.Forms.RadioButton
    Friend WithEvents rbRev007 As System.Windows.Forms.RadioButton
    Friend WithEvents rbFor007 As System.Windows.Forms.RadioButton
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents rbEither006 As System.Windows.Forms.RadioButton
    Friend WithEvents rbRev006 As System.Windows.Forms.RadioButton
    Friend WithEvents rbFor006 As System.Windows.Forms.RadioButton
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents rbEither005 As System.Windows.Forms.RadioButton
    Friend WithEvents rbRev005 As System.Windows.Forms.RadioButton
    Friend WithEvents rbFor005 As System.Windows.Forms.RadioButton
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents rbEither004 As System.Windows.Forms.RadioButton
    Friend WithEvents rbRev004 As System.Windows.Forms.RadioButton
    Friend WithEvents rbFor004 As System.Windows.Forms.RadioButton
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents rbEither003 As System.Windows.Forms.RadioButton
    Friend WithEvents rbRev003 As System.Windows.Forms.RadioButton
    Friend WithEvents rbFor003 As System.Windows.Forms.RadioButton
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents rbEither002 As System.Windows.Forms.RadioButton
    Friend WithEvents rbRev002 As System.Windows.Forms.RadioButton
    Friend WithEvents rbFor002 As System.Windows.Forms.RadioButton
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents GroupBox14 As System.Windows.Forms.GroupBox
    Friend WithEvents rbEither000 As System.Windows.Forms.RadioButton
    Friend WithEvents rbRev000 As System.Windows.Forms.RadioButton
    Friend WithEvents rbFor000 As System.Windows.Forms.RadioButton
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents TabEnergy As System.Windows.Forms.TabPage
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents chkEnergyEnabled As System.Windows.Forms.CheckBox
    Friend WithEvents Security As System.Windows.Forms.TabPage
    Friend WithEvents chkSecurityDisable As System.Windows.Forms.CheckBox

End Class
