' Designer partial of a Windows Form that declares its controls plus two control arrays and an
' untyped field for the rest of the class.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmCombination
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods with Handles clauses receive these controls' events.
    ''' </summary>
    Friend WithEvents cmbV05 As ComboBox
    Friend WithEvents cmbV04 As ComboBox
    Friend WithEvents cmbV03 As ComboBox
    Friend WithEvents cmbV02 As ComboBox
    Friend WithEvents cmbV01 As ComboBox
    Friend WithEvents NumericUpDown4 As NumericUpDown
    Friend WithEvents ToolTip2 As ToolTip

    ''' <summary>
    ''' Declared with no size, these arrays stay Nothing until the class assigns or ReDims them.
    ''' </summary>
    Dim Add_ComboBox() As ComboBox
    Dim Add_Label() As Label

    ''' <summary>
    ''' Typed as Object, so whatever is stored here is late-bound.
    ''' </summary>
    Private preObject As Object

End Class
