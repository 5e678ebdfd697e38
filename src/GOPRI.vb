Partial Public Class GOPRI
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses bind event handlers to these fields. Assigning a new object
    ''' to a field moves its handlers to that object, and setting a field to Nothing detaches them.
    ''' </summary>
    Friend WithEvents PrintPreviewControl1 As System.Windows.Forms.PrintPreviewControl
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
    ''' Each form instance creates its own PageSettings object here, so changes made on one form do
    ''' not carry over to another.
    ''' </summary>
    Dim PPrintSetting As New System.Drawing.Printing.PageSettings
    ''' <summary>
    ''' These offsets and counters are Integer fields that start at 0. Any position computed before
    ''' they are set therefore starts from the page origin.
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
    Dim stringFormat01 As New System.Drawing.StringFormat
    Dim stringFormat02 As New System.Drawing.StringFormat
    Dim stringFormat03 As New System.Drawing.StringFormat
    ''' <summary>
    ''' These Font fields start as Nothing. Graphics.DrawString throws ArgumentNullException when
    ''' given a Nothing font, so each font must be set before any page is drawn with it.
    ''' </summary>
    Dim FONTST, FONTAP, FONTMP, FONTSP As Font
    Dim FONTA, FONTB, FONTC As Font
    Dim NYYA, NYYB, NXXA, NXXB As Integer

    ''' <summary>
    ''' InitializeComponent must run before any other code in the constructor, because every control
    ''' field is Nothing until it has been assigned.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The components container is disposed only on an explicit Dispose call (disposing is
        ' True), never from the finalizer, where managed objects may already be finalized. The
        ' container is Nothing when the form holds no designer components, so the null check
        ' prevents a NullReferenceException.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call must run on both paths, including disposing False, so the form's own
        ' resources are still released. Keep it last so the child components are disposed first.
        MyBase.Dispose(disposing)
    End Sub
End Class
