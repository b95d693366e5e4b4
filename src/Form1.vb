' Holds the form's working state and its control references: a calculation-condition object, two
' DataTable fields each paired with a DataRow field, Boolean flags for file reading, cell updates,
' computed status, key handling and title changes, a file name and a public string. None of these
' fields is initialized, so the object, table and row fields start as Nothing and the flags start
' as False until assigned. The control fields are declared WithEvents, so a method with a Handles
' clause naming one of them is attached when the field is assigned and detached when the field is
' replaced.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Starts as Nothing, so its members cannot be read until an instance is assigned.
    ''' </summary>
    Private 計算条件 As Class1.計算条件
    ''' <summary>
    ''' If 集水Row is added to this table's Rows, it must come from 集水Table.NewRow, because a DataRow
    ''' created by another table cannot be added here; the same holds for 池形状Row and 池形状Table.
    ''' </summary>
    Private 集水Table As System.Data.DataTable
    Private 集水Row As System.Data.DataRow
    Private 池形状Table As System.Data.DataTable
    Private 池形状Row As System.Data.DataRow

    Private Filereadflg As Boolean   'Fileを読み込み中であるか否か
    Private 池形状セル更新flg As Boolean

#Region "計算"
    Private 計算flg As Boolean 'すでに計算されているか否かのflg
#End Region


#Region "ファイル"

    Private Filename As String 'ファイル名

    Private Keyflg As Boolean

    Private Titlechangeflg As Boolean

    ''' <summary>
    ''' Public, so any code holding a Form1 reference can read or overwrite it, unlike the private
    ''' fields above.
    ''' </summary>
    Public OKkey As String

#End Region

#Region "表示"

#End Region

#Region "メニューバー"

#End Region

    Friend WithEvents 長時降雨式RdoBtn As System.Windows.Forms.RadioButton
    Friend WithEvents 短時降雨式RdoBtn As System.Windows.Forms.RadioButton
    Friend WithEvents 前方波形RdoBtn As System.Windows.Forms.RadioButton
    Friend WithEvents 中央波形RdoBtn As System.Windows.Forms.RadioButton
    Friend WithEvents 後方波形RdoBtn As System.Windows.Forms.RadioButton
    Friend WithEvents 集水面積削除Btn As System.Windows.Forms.Button
    Friend WithEvents 集水面積挿入Btn As System.Windows.Forms.Button
    Friend WithEvents 流域No振直Btn As System.Windows.Forms.Button
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents 洪水吐敷高HWLTxtBox As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents 洪水吐幅BTxtBox As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents 許容放流量GrpBox As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    ''' <summary>
    ''' Value is a Decimal; assigning a value outside Minimum..Maximum in code throws
    ''' ArgumentOutOfRangeException, so set the range before the value, and convert explicitly
    ''' before Double arithmetic.
    ''' </summary>
    Friend WithEvents 流量係数C3NumBtn As System.Windows.Forms.NumericUpDown
    Friend WithEvents 池形状挿入Btn As System.Windows.Forms.Button
    Friend WithEvents 池形状削除Btn As System.Windows.Forms.Button
    Friend WithEvents 池形状No振直Btn As System.Windows.Forms.Button
    ''' <summary>
    ''' Text is a String, so numeric use needs parsing, and empty or non-numeric input must be
    ''' handled before calculating.
    ''' </summary>
    Friend WithEvents 許容放流TxtBox As System.Windows.Forms.TextBox
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents 水位上昇NumBtn As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents 水位許容誤差NumBtn As System.Windows.Forms.NumericUpDown
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    ''' <summary>
    ''' Pages are drawn only in PrintPage handlers; PrintPreviewDialog1 and PrintDialog1 act on it
    ''' only after their Document property is set to it.
    ''' </summary>
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents 下流量係数C2NumBtn As System.Windows.Forms.NumericUpDown
    Friend WithEvents 下流量係数C1NumBtn As System.Windows.Forms.NumericUpDown
    Friend WithEvents 下オリフィス高TxtBox As System.Windows.Forms.TextBox
    Friend WithEvents 下オリフィス幅TxtBox As System.Windows.Forms.TextBox
    Friend WithEvents 下オリフィス敷高TxtBox As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents 上流量係数C2NumBtn As System.Windows.Forms.NumericUpDown
    Friend WithEvents 上流量係数C1NumBtn As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label33 As System.Windows.Forms.Label

End Class
