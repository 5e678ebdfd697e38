Partial Public Class GOPRI
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declared WithEvents so that handlers elsewhere in this partial class can attach to these
    ''' controls with Handles clauses.
    ''' </summary>
    Friend WithEvents PrintPreviewControl1 As System.Windows.Forms.PrintPreviewControl
    ''' <summary>
    ''' Sixteen PrintDocument fields are declared here, numbered 1 through 16.
    ''' </summary>
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PageSetupDialog1 As System.Windows.Forms.PageSetupDialog
    Friend WithEvents PrintDocument2 As System.Drawing.Printing.PrintDocument
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents ComboBox6 As System.Windows.Forms.ComboBox
    Friend WithEvents NumericUpDown1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents TextBox0001 As System.Windows.Forms.TextBox
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents FontDialog1 As System.Windows.Forms.FontDialog
    Friend WithEvents PrintDocument3 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintDocument4 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintDocument5 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintDocument6 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintDocument7 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintDocument8 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintDocument9 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintDocument10 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintDocument11 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintDocument12 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintDocument13 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintDocument14 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintDocument15 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintDocument16 As System.Drawing.Printing.PrintDocument

    ''' <summary>
    ''' Field initializers like this one run before the constructor body, so this object already
    ''' exists when InitializeComponent is called.
    ''' </summary>
    Dim PPrintSetting As New System.Drawing.Printing.PageSettings
    ''' <summary>
    ''' Integer fields start at zero until some code in the class assigns them.
    ''' </summary>
    Dim AXXX, AYYY, BXXX, BYYY, BPNOM, BPNON, CXXX, CYYY As Integer
    Dim XXTOP As Integer
    Dim YYTOP As Integer
    Dim XXWIDTH As Integer
    Dim YYHEIGHT As Integer
    Dim XXBOTTOM As Integer
    Dim YYBOTTOM As Integer
    Dim PAPERSIZEWIDTH As Integer
    Dim PAPERSIZEHEIGHT As Integer
    ''' <summary>
    ''' Each of the three StringFormat objects is created once per form instance, with default
    ''' settings until it is changed.
    ''' </summary>
    Dim stringFormat01 As New System.Drawing.StringFormat
    Dim stringFormat02 As New System.Drawing.StringFormat
    Dim stringFormat03 As New System.Drawing.StringFormat
    ''' <summary>
    ''' Font fields start as Nothing, so each one must be assigned before any drawing code uses it.
    ''' </summary>
    Dim FONTST, FONTAP, FONTMP, FONTSP As Font
    Dim FONTA, FONTB, FONTC As Font
    Dim NYYA, NYYB, NXXA, NXXB As Integer

    ''' <summary>
    ''' InitializeComponent creates and configures the designer controls, so they are usable only
    ''' after this call returns.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components can be Nothing when the designer made no container-owned components. When
        ' disposing is False, the call came from the finalizer, and managed objects must not be
        ' touched.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs in every case, so the form's own resources and child controls are
        ' still released.
        MyBase.Dispose(disposing)
    End Sub
End Class
