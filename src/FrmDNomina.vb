<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmDNomina
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' These controls are Friend, so any code in the same assembly can reach them directly.
    ''' Renaming or removing one can break callers outside this form as well as any Handles clause
    ''' that names it.
    ''' </summary>
    Friend WithEvents btsalir As Button
    ''' <summary>
    ''' A TabPage appears in the tab strip only after it is added to a TabControl's TabPages
    ''' collection. Its index in that collection, not the number in its name, sets its position.
    ''' </summary>
    Friend WithEvents TabPage2 As TabPage
    Friend WithEvents GroupBox13 As GroupBox
    ''' <summary>
    ''' TextBox.Text is always a String, so reading a code as a number needs an explicit conversion.
    ''' Integer.Parse throws FormatException on empty text, while Integer.TryParse returns False and
    ''' leaves the target at 0.
    ''' </summary>
    Friend WithEvents txtcodempleado As TextBox
    Friend WithEvents TabPage4 As TabPage
    Friend WithEvents btncrear As Button
    Friend WithEvents GroupBox10 As GroupBox
    Friend WithEvents TabPage1 As TabPage
    ''' <summary>
    ''' Changing the visible page raises SelectedIndexChanged. Because the field is WithEvents, any
    ''' handler naming TabControl1 in a Handles clause receives that event.
    ''' </summary>
    Friend WithEvents TabControl1 As TabControl
    ''' <summary>
    ''' When no entry is chosen, SelectedIndex is -1 and SelectedItem is Nothing. Code reading the
    ''' chosen employee has to allow for that state.
    ''' </summary>
    Friend WithEvents cbEmpleado As ComboBox
    ''' <summary>
    ''' Decimal.Parse uses the current culture. Under en-US "1,500.50" reads as 1500.50, but under a
    ''' culture whose decimal mark is a comma the same text fails or gives another value.
    ''' </summary>
    Friend WithEvents txtsalariob As TextBox
    Friend WithEvents Label8 As Label
    Friend WithEvents txtdlaborado As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents txtsdevengado As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents Label26 As Label
    Friend WithEvents txtcomision As TextBox
    Friend WithEvents Label29 As Label
    Friend WithEvents txtTDevengado As TextBox
    Friend WithEvents TabPage3 As TabPage
    Friend WithEvents GroupBox6 As GroupBox
    Friend WithEvents Label28 As Label
    ''' <summary>
    ''' DateTimePicker.Value is a DateTime that carries a time of day as well as a date. Two pickers
    ''' set to the same day at 10:00 and 09:00 compare as different unless their .Date parts are
    ''' compared.
    ''' </summary>
    Friend WithEvents dtpPFFin As DateTimePicker
    Friend WithEvents Label27 As Label
    Friend WithEvents dtpPFInicio As DateTimePicker
    Friend WithEvents Label3 As Label
    Friend WithEvents txtcodnomina As TextBox
    Friend WithEvents TabPage5 As TabPage
    Friend WithEvents TabPage6 As TabPage
    Friend WithEvents TabPage7 As TabPage
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents GroupBox7 As GroupBox
    Friend WithEvents btnAV As Button
    Friend WithEvents txtVMonto As TextBox
    Friend WithEvents Label12 As Label
    Friend WithEvents Label22 As Label
    Friend WithEvents dtpVFecha As DateTimePicker
    ''' <summary>
    ''' A ListView item's own Text fills the first column, and SubItems(0) is that same text. The
    ''' value under the fourth column header is therefore SubItems(3), not SubItems(4).
    ''' </summary>
    Friend WithEvents ListViewV As ListView
    ''' <summary>
    ''' Column order on screen follows the ListView's Columns collection and each header's
    ''' DisplayIndex, not the order in which these fields are declared.
    ''' </summary>
    Friend WithEvents VFecha As ColumnHeader
    Friend WithEvents VMonto As ColumnHeader
    Friend WithEvents VCE As ColumnHeader
    Friend WithEvents VCodNomina As ColumnHeader
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents ListViewA As ListView
    Friend WithEvents Fech As ColumnHeader
    Friend WithEvents Monto As ColumnHeader
    Friend WithEvents PACodNomina As ColumnHeader
    Friend WithEvents btnA As Button
    Friend WithEvents Label19 As Label
    Friend WithEvents dtpAFecha As DateTimePicker
    Friend WithEvents txtAMonto As TextBox
    Friend WithEvents Label21 As Label
    Friend WithEvents txtVTMonto As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents txtHETMonto As TextBox
    Friend WithEvents Label10 As Label
    Friend WithEvents btnAHE As Button
    Friend WithEvents txtHEDevengado As TextBox
    Friend WithEvents Label11 As Label
    Friend WithEvents Label16 As Label
    Friend WithEvents dtpHEFecha As DateTimePicker
    Friend WithEvents ListViewHE As ListView
    Friend WithEvents HFecha As ColumnHeader
    Friend WithEvents HTrabajadas As ColumnHeader
    Friend WithEvents HCE As ColumnHeader
    Friend WithEvents HCodNomina As ColumnHeader
    Friend WithEvents HDevengado As ColumnHeader
    Friend WithEvents txtHEHoras As TextBox
    Friend WithEvents Label25 As Label
    Friend WithEvents GroupBox8 As GroupBox
    Friend WithEvents txtFTMonto As TextBox
    Friend WithEvents Label15 As Label
    Friend WithEvents btnAF As Button
    Friend WithEvents txtFMonto As TextBox
    Friend WithEvents Label23 As Label
    Friend WithEvents Label30 As Label
    Friend WithEvents dtpFFecha As DateTimePicker
    Friend WithEvents ListViewF As ListView
    Friend WithEvents FFecha As ColumnHeader
    Friend WithEvents FMonto As ColumnHeader
    Friend WithEvents FCE As ColumnHeader
    Friend WithEvents FCodNomina As ColumnHeader
    Friend WithEvents Label24 As Label
    Friend WithEvents txtNCobrar As TextBox
    Friend WithEvents Label31 As Label
    Friend WithEvents TabPage8 As TabPage
    Friend WithEvents GroupBox5 As GroupBox
    ''' <summary>
    ''' Setting ReadOnly on a TextBox stops the user from typing, but code can still assign Text
    ''' freely.
    ''' </summary>
    Friend WithEvents txtinatec As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents txtInssP As TextBox
    Friend WithEvents Label17 As Label
    Friend WithEvents GroupBox4 As GroupBox
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents txtVAP As TextBox
    Friend WithEvents GroupBox12 As GroupBox
    Friend WithEvents Label14 As Label
    Friend WithEvents txtSubCuenta As TextBox
    Friend WithEvents txtcodscuenta As TextBox
    Friend WithEvents GroupBox11 As GroupBox
    Friend WithEvents Label13 As Label
    Friend WithEvents cbcuenta As ComboBox
    Friend WithEvents txtcodcuenta As TextBox
    Friend WithEvents GroupBox9 As GroupBox
    Friend WithEvents Label7 As Label
    Friend WithEvents cbgrupo As ComboBox
    Friend WithEvents txtcodgrupo As TextBox
    Friend WithEvents GroupBox15 As GroupBox
    Friend WithEvents txtIR10 As TextBox
    Friend WithEvents GroupBox14 As GroupBox
    Friend WithEvents txtINSS As TextBox
    Friend WithEvents txtATMonto As TextBox
    Friend WithEvents Label18 As Label
    Friend WithEvents txtHETHoras As TextBox
    Friend WithEvents PACE As ColumnHeader
    Friend WithEvents Label20 As Label
    Friend WithEvents txtIR20 As TextBox
    Friend WithEvents txtIR15 As TextBox
    Friend WithEvents Label33 As Label
    Friend WithEvents txtIR30 As TextBox
    Friend WithEvents txtIR25 As TextBox
    Friend WithEvents Label32 As Label
    Friend WithEvents Label34 As Label
    Friend WithEvents Label35 As Label
    Friend WithEvents Label36 As Label
    Friend WithEvents txtSAnterior As TextBox
    Friend WithEvents txtPeriodo As TextBox
    Friend WithEvents btimprimir As Button
    Friend WithEvents GroupBox16 As GroupBox
    ''' <summary>
    ''' Checked is a Boolean, and changing it raises CheckedChanged for any handler on this field.
    ''' CheckState gains an Indeterminate value only when ThreeState is True.
    ''' </summary>
    Friend WithEvents CKINSS As CheckBox
    Friend WithEvents txtsubsidio As TextBox
    Friend WithEvents Label37 As Label
    Friend WithEvents TabPage9 As TabPage
    Friend WithEvents GroupBox17 As GroupBox
    Friend WithEvents txtPTMonto As TextBox
    Friend WithEvents Label38 As Label
    ''' <summary>
    ''' ListView.Items.Clear removes the rows but keeps the column headers, whereas ListView.Clear
    ''' removes both rows and columns.
    ''' </summary>
    Friend WithEvents ListViewP As ListView
    Friend WithEvents ColumnHeader1 As ColumnHeader
    Friend WithEvents ColumnHeader2 As ColumnHeader
    Friend WithEvents ColumnHeader3 As ColumnHeader
    Friend WithEvents ColumnHeader4 As ColumnHeader
    Friend WithEvents btnP As Button
    Friend WithEvents Label39 As Label
    Friend WithEvents dtpPFecha As DateTimePicker
    Friend WithEvents txtPMonto As TextBox
    Friend WithEvents Label40 As Label
    Friend WithEvents TabPage10 As TabPage
    Friend WithEvents GroupBox18 As GroupBox
    Friend WithEvents txtAbTMonto As TextBox
    Friend WithEvents Label41 As Label
    Friend WithEvents ListViewAb As ListView
    Friend WithEvents ColumnHeader5 As ColumnHeader
    Friend WithEvents ColumnHeader6 As ColumnHeader
    Friend WithEvents ColumnHeader7 As ColumnHeader
    Friend WithEvents ColumnHeader8 As ColumnHeader
    Friend WithEvents btnAb As Button
    Friend WithEvents Label42 As Label
    Friend WithEvents dtpAbFecha As DateTimePicker
    Friend WithEvents txtAbMonto As TextBox
    Friend WithEvents Label43 As Label
    Friend WithEvents txtINSS2 As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents ListViewE As ListView
    Friend WithEvents Empleado As ColumnHeader
    Friend WithEvents txtHLaboradas As TextBox
    Friend WithEvents Label45 As Label
    Friend WithEvents txtGPP As TextBox
    Friend WithEvents ckbAguinaldo As CheckBox
    Friend WithEvents Label46 As Label
    Friend WithEvents txtGAguinaldo As TextBox
    Friend WithEvents txtHNLaboradas As TextBox
    Friend WithEvents Label47 As Label
    Friend WithEvents Label49 As Label
    Friend WithEvents txtHNALaboradas As TextBox
    Friend WithEvents Label48 As Label
    Friend WithEvents txtASC As TextBox
    Friend WithEvents Label50 As Label
    Friend WithEvents Label51 As Label
    Friend WithEvents txtHETNLMonto As TextBox
    Friend WithEvents txtHNALaboradas2 As TextBox
    Friend WithEvents Label54 As Label
    Friend WithEvents Label53 As Label
    Friend WithEvents txtsubsidioT As TextBox
    Friend WithEvents Label52 As Label
    Friend WithEvents TabPage11 As TabPage
    Friend WithEvents GroupBox19 As GroupBox
    Friend WithEvents txtOI As TextBox
    Friend WithEvents Label55 As Label
    Friend WithEvents txtOtros As TextBox
    Friend WithEvents Label56 As Label
    Friend WithEvents ListViewOI As ListView
    Friend WithEvents ColumnHeader9 As ColumnHeader
    Friend WithEvents ColumnHeader10 As ColumnHeader
    Friend WithEvents ColumnHeader11 As ColumnHeader
    Friend WithEvents ColumnHeader12 As ColumnHeader
    Friend WithEvents btnOI As Button
    Friend WithEvents Label57 As Label
    Friend WithEvents dtpOIFecha As DateTimePicker
    Friend WithEvents txtOIMonto As TextBox
    Friend WithEvents Label58 As Label
    Friend WithEvents txt2INSS As TextBox
    ''' <summary>
    ''' Because the field is WithEvents, assigning it a different Button moves every Handles
    ''' btnEliminar.Click handler to the new button. Assigning Nothing unhooks them all.
    ''' </summary>
    Friend WithEvents btnEliminar As Button
    Friend WithEvents txtHEDevengado2 As TextBox
    Friend WithEvents Label9 As Label
    ''' <summary>
    ''' A TextBox accepts 32767 characters by default unless MaxLength is changed. Text longer than
    ''' a storage column allows must be checked before it is saved.
    ''' </summary>
    Friend WithEvents txtNota As TextBox
    Friend WithEvents Label59 As Label
    Friend WithEvents txtAbC As TextBox
    Friend WithEvents ColumnHeader13 As ColumnHeader
    ''' <summary>
    ''' With DropDownStyle set to DropDown the user may type free text, so Text can hold a value
    ''' that is not in Items. DropDownList limits Text to listed entries.
    ''' </summary>
    Friend WithEvents cbTipoAb As ComboBox

    ''' <summary>
    ''' Class-level Dim fields are Private to this form and start at 0 for each new instance, so
    ''' totals never carry over between two open copies of the form.
    ''' </summary>
    Dim VHETHoras As Decimal
    ''' <summary>
    ''' Decimal keeps base-10 fractions exact. Adding 0.10 three times gives exactly 0.30, where
    ''' Double gives 0.30000000000000004, so a running money total does not drift.
    ''' </summary>
    Dim VHETMonto As Decimal
    Dim VVTMonto As Decimal
    ''' <summary>
    ''' Decimal addition keeps the larger scale of its operands. For example, 1.50 + 2.5 gives 4.00
    ''' and ToString shows "4.00", so a format string is needed when a fixed number of places is
    ''' wanted.
    ''' </summary>
    Dim VFTMonto As Decimal
    Dim VATMonto As Decimal
    ''' <summary>
    ''' Decimal holds 28 to 29 significant digits over a range of about ±7.9×10^28. Multiplying a
    ''' rate such as 0.0625 by an amount keeps all of those digits until the result is rounded.
    ''' </summary>
    Dim VAbTMonto As Decimal
    Dim VPTMonto As Decimal
    ''' <summary>
    ''' Math.Round on a Decimal uses banker's rounding by default. Math.Round(2.345D, 2) gives 2.34
    ''' and Math.Round(2.355D, 2) gives 2.36, while passing MidpointRounding.AwayFromZero turns
    ''' 2.345 into 2.35.
    ''' </summary>
    Dim VOITMonto As Decimal

    ''' <summary>
    ''' Decimal arithmetic throws OverflowException instead of silently wrapping or losing digits
    ''' when a sum exceeds its range.
    ''' </summary>
    Dim VTDevengado As Decimal
    ''' <summary>
    ''' Being Integer, this value is 0 until something assigns it. A real code of 0 therefore cannot
    ''' be told apart from one that was never set.
    ''' </summary>
    Dim VNCodNomina As Integer

End Class
