''' <summary>
''' Variables shared by the forms, and the start. The types of what FileGet and FilePut read and
''' write fix the data file's layout: records 1 and 2 are strings, LINEX and LINEY Singles (the
''' drawing calls take no Double) and every other numeric record a Double.
''' </summary>
Module Module1
    Public savefile As String
    Public filenum As Integer
    Public TITLE, ComName As String
    Public R(1000), D(229), C(230), X(99), Y(99), A, KYODO As Double
    Public LINEX(99), LINEY(99) As Single
    Public PR(1000), PTEXT(200), TAB(47) As String
    Public PageCount(20), VIEWX(6) As Integer
    Public NEWF, NEW4, Msg, WAKUSEN, PNO, WOODNO As Integer
    Public FFORM2, FFORM4, PPP, WOODNAME As String
    Public BSE1, BSE2, BSE3, BSE4, BSE5, BSE6, BSE7, BSE8, BSE9, BSE10, BSE11, BSE12, BSE13 As String
    Public DAT1, DAT2, TBNO, HDAT1, HDAT2 As String
    Public GRAPPATH, GRAPPATH1, GRAPPATH2, GRAPPATH3 As String
    Public H1, Q, QT1, FAI, BETA, DELTA, COS1, COS2, COS3, SIN1, SIN2 As Double
    Public I, I1, J, J1, J2, J3, J4, J5, J6, J7, J8, J9 As Integer
    Public K1, K2, K3, L1, L2, L3, A1, A2, A3, A4 As Double
    Public X1, Y1, Y2, X4, X5, X6, Y5 As Single
    Public LINE1, LINE2, LINE3, LINE4, LINE5, LINE6, LINE7, LINE8 As Single
    Public PLANSIZEX, PLANSIZEY, PLANX1, PLANY1 As Single
    Public XMAX, YMAX, XSCALE, YSCALE, SSCALE As Double

    ''' <summary>
    ''' Takes the data file's path as the one argument, shows the data form as a dialog, then runs
    ''' the report window as the main window.
    ''' </summary>
    Sub Main(ByVal args() As String)
        savefile = args(0)
        ' Form4 labels the units from D(1) as already held, so record 4 is read before it opens.
        filenum = FreeFile()
        FileOpen(filenum, savefile, OpenMode.Random)
        FileGet(filenum, D(1), 4)
        FileClose(filenum)
        Dim frm4 As New Form4
        frm4.ShowDialog()
        Application.Run(New GOPRI)
    End Sub
End Module
