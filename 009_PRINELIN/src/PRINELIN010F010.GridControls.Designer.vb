Partial Class PRINELIN010F010
    Inherits PRINELIN.PRINELIN000F010

    Friend WithEvents dgv063PRINELIN010F010 As System.Windows.Forms.DataGridView

    Friend WithEvents tlp382PRINELIN010F010 As System.Windows.Forms.TableLayoutPanel

    Friend WithEvents dgv386PRINELIN010F010 As System.Windows.Forms.DataGridView

    Friend WithEvents pnl383PRINELIN010F010 As System.Windows.Forms.Panel

    Friend WithEvents lbl384PRINELIN010F010 As System.Windows.Forms.Label
    Friend WithEvents btn385PRINELIN010F010 As System.Windows.Forms.Button

    Friend WithEvents c01386PRINELIN010F010 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents c02386PRINELIN010F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c03386PRINELIN010F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c04386PRINELIN010F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c05386PRINELIN010F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c06386PRINELIN010F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c07386PRINELIN010F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c08386PRINELIN010F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c09386PRINELIN010F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c16386PRINELIN010F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c17386PRINELIN010F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c18386PRINELIN010F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c19386PRINELIN010F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c10386PRINELIN010F010 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents c11386PRINELIN010F010 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents c12386PRINELIN010F010 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents c13386PRINELIN010F010 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents c14386PRINELIN010F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c15386PRINELIN010F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c20386PRINELIN010F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c21386PRINELIN010F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c22386PRINELIN010F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents rdo391PRINELIN010F010 As System.Windows.Forms.RadioButton
    Friend WithEvents rdo089PRINELIN010F010 As System.Windows.Forms.RadioButton
    Friend WithEvents rdo392PRINELIN010F010 As System.Windows.Forms.RadioButton
    Friend WithEvents rdo393PRINELIN010F010 As System.Windows.Forms.RadioButton
    Friend WithEvents rdo206PRINELIN010F010 As System.Windows.Forms.RadioButton

    Friend WithEvents c01104PRINELIN010F010 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents c02104PRINELIN010F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c03104PRINELIN010F010 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents c07104PRINELIN010F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c08104PRINELIN010F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c04104PRINELIN010F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c05104PRINELIN010F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c06104PRINELIN010F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c09104PRINELIN010F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c10104PRINELIN010F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c11104PRINELIN010F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c12104PRINELIN010F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c21104PRINELIN010F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c22104PRINELIN010F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c23104PRINELIN010F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c24104PRINELIN010F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c25104PRINELIN010F010 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents c26104PRINELIN010F010 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents c27104PRINELIN010F010 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents c28104PRINELIN010F010 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents c13104PRINELIN010F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c29104PRINELIN010F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c15104PRINELIN010F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c16104PRINELIN010F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c17104PRINELIN010F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c18104PRINELIN010F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c19104PRINELIN010F010 As System.Windows.Forms.DataGridViewTextBoxColumn

    Friend WithEvents c01178PRINELIN010F010 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents c02178PRINELIN010F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c03178PRINELIN010F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c07178PRINELIN010F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c08178PRINELIN010F010 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
