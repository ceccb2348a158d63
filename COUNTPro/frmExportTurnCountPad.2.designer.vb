Partial Class frmExportTurnCountPad
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType2 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType3 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NumberCellType1 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType2 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType3 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType4 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType5 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType6 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType7 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType8 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType9 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType10 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType11 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType12 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType13 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType14 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType15 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType16 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType17 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType18 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType19 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType20 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim TextCellType4 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim RichTextCellType1 As FarPoint.Win.Spread.CellType.RichTextCellType = New FarPoint.Win.Spread.CellType.RichTextCellType()
        Dim RichTextCellType2 As FarPoint.Win.Spread.CellType.RichTextCellType = New FarPoint.Win.Spread.CellType.RichTextCellType()
        Dim RichTextCellType3 As FarPoint.Win.Spread.CellType.RichTextCellType = New FarPoint.Win.Spread.CellType.RichTextCellType()
        Dim RichTextCellType4 As FarPoint.Win.Spread.CellType.RichTextCellType = New FarPoint.Win.Spread.CellType.RichTextCellType()
        Dim RichTextCellType5 As FarPoint.Win.Spread.CellType.RichTextCellType = New FarPoint.Win.Spread.CellType.RichTextCellType()
        Dim RichTextCellType6 As FarPoint.Win.Spread.CellType.RichTextCellType = New FarPoint.Win.Spread.CellType.RichTextCellType()
        Dim RichTextCellType7 As FarPoint.Win.Spread.CellType.RichTextCellType = New FarPoint.Win.Spread.CellType.RichTextCellType()
        Dim RichTextCellType8 As FarPoint.Win.Spread.CellType.RichTextCellType = New FarPoint.Win.Spread.CellType.RichTextCellType()
        Dim RichTextCellType9 As FarPoint.Win.Spread.CellType.RichTextCellType = New FarPoint.Win.Spread.CellType.RichTextCellType()
        Dim RichTextCellType10 As FarPoint.Win.Spread.CellType.RichTextCellType = New FarPoint.Win.Spread.CellType.RichTextCellType()
        Dim RichTextCellType11 As FarPoint.Win.Spread.CellType.RichTextCellType = New FarPoint.Win.Spread.CellType.RichTextCellType()
        Dim RichTextCellType12 As FarPoint.Win.Spread.CellType.RichTextCellType = New FarPoint.Win.Spread.CellType.RichTextCellType()
        Dim RichTextCellType13 As FarPoint.Win.Spread.CellType.RichTextCellType = New FarPoint.Win.Spread.CellType.RichTextCellType()
        Dim RichTextCellType14 As FarPoint.Win.Spread.CellType.RichTextCellType = New FarPoint.Win.Spread.CellType.RichTextCellType()
        Dim RichTextCellType15 As FarPoint.Win.Spread.CellType.RichTextCellType = New FarPoint.Win.Spread.CellType.RichTextCellType()
        Dim RichTextCellType16 As FarPoint.Win.Spread.CellType.RichTextCellType = New FarPoint.Win.Spread.CellType.RichTextCellType()
        Dim RichTextCellType17 As FarPoint.Win.Spread.CellType.RichTextCellType = New FarPoint.Win.Spread.CellType.RichTextCellType()
        Dim RichTextCellType18 As FarPoint.Win.Spread.CellType.RichTextCellType = New FarPoint.Win.Spread.CellType.RichTextCellType()
        Dim RichTextCellType19 As FarPoint.Win.Spread.CellType.RichTextCellType = New FarPoint.Win.Spread.CellType.RichTextCellType()
        Dim RichTextCellType20 As FarPoint.Win.Spread.CellType.RichTextCellType = New FarPoint.Win.Spread.CellType.RichTextCellType()
        Dim TextCellType5 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NumberCellType21 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType22 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType23 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType24 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType25 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType26 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType27 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType28 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType29 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType30 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType31 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType32 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType33 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType34 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType35 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType36 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType37 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType38 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType39 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType40 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim RichTextCellType21 As FarPoint.Win.Spread.CellType.RichTextCellType = New FarPoint.Win.Spread.CellType.RichTextCellType()
        Dim RichTextCellType22 As FarPoint.Win.Spread.CellType.RichTextCellType = New FarPoint.Win.Spread.CellType.RichTextCellType()
        Dim RichTextCellType23 As FarPoint.Win.Spread.CellType.RichTextCellType = New FarPoint.Win.Spread.CellType.RichTextCellType()
        Dim RichTextCellType24 As FarPoint.Win.Spread.CellType.RichTextCellType = New FarPoint.Win.Spread.CellType.RichTextCellType()
        Dim RichTextCellType25 As FarPoint.Win.Spread.CellType.RichTextCellType = New FarPoint.Win.Spread.CellType.RichTextCellType()
        Dim RichTextCellType26 As FarPoint.Win.Spread.CellType.RichTextCellType = New FarPoint.Win.Spread.CellType.RichTextCellType()
        Dim RichTextCellType27 As FarPoint.Win.Spread.CellType.RichTextCellType = New FarPoint.Win.Spread.CellType.RichTextCellType()
        Dim RichTextCellType28 As FarPoint.Win.Spread.CellType.RichTextCellType = New FarPoint.Win.Spread.CellType.RichTextCellType()
        Dim RichTextCellType29 As FarPoint.Win.Spread.CellType.RichTextCellType = New FarPoint.Win.Spread.CellType.RichTextCellType()
        Dim RichTextCellType30 As FarPoint.Win.Spread.CellType.RichTextCellType = New FarPoint.Win.Spread.CellType.RichTextCellType()
        Dim RichTextCellType31 As FarPoint.Win.Spread.CellType.RichTextCellType = New FarPoint.Win.Spread.CellType.RichTextCellType()
        Dim RichTextCellType32 As FarPoint.Win.Spread.CellType.RichTextCellType = New FarPoint.Win.Spread.CellType.RichTextCellType()
        Dim RichTextCellType33 As FarPoint.Win.Spread.CellType.RichTextCellType = New FarPoint.Win.Spread.CellType.RichTextCellType()
        Dim RichTextCellType34 As FarPoint.Win.Spread.CellType.RichTextCellType = New FarPoint.Win.Spread.CellType.RichTextCellType()
        Dim RichTextCellType35 As FarPoint.Win.Spread.CellType.RichTextCellType = New FarPoint.Win.Spread.CellType.RichTextCellType()
        Dim RichTextCellType36 As FarPoint.Win.Spread.CellType.RichTextCellType = New FarPoint.Win.Spread.CellType.RichTextCellType()
        Dim RichTextCellType37 As FarPoint.Win.Spread.CellType.RichTextCellType = New FarPoint.Win.Spread.CellType.RichTextCellType()
        Dim RichTextCellType38 As FarPoint.Win.Spread.CellType.RichTextCellType = New FarPoint.Win.Spread.CellType.RichTextCellType()
        Dim RichTextCellType39 As FarPoint.Win.Spread.CellType.RichTextCellType = New FarPoint.Win.Spread.CellType.RichTextCellType()
        Dim RichTextCellType40 As FarPoint.Win.Spread.CellType.RichTextCellType = New FarPoint.Win.Spread.CellType.RichTextCellType()
        Dim NumberCellType41 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType42 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType43 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType44 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType45 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType46 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType47 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType48 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType49 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType50 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType51 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType52 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType53 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType54 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType55 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType56 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType57 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType58 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType59 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType60 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim RichTextCellType41 As FarPoint.Win.Spread.CellType.RichTextCellType = New FarPoint.Win.Spread.CellType.RichTextCellType()
        Dim RichTextCellType42 As FarPoint.Win.Spread.CellType.RichTextCellType = New FarPoint.Win.Spread.CellType.RichTextCellType()
        Dim RichTextCellType43 As FarPoint.Win.Spread.CellType.RichTextCellType = New FarPoint.Win.Spread.CellType.RichTextCellType()
        Dim RichTextCellType44 As FarPoint.Win.Spread.CellType.RichTextCellType = New FarPoint.Win.Spread.CellType.RichTextCellType()
        Dim RichTextCellType45 As FarPoint.Win.Spread.CellType.RichTextCellType = New FarPoint.Win.Spread.CellType.RichTextCellType()
        Dim RichTextCellType46 As FarPoint.Win.Spread.CellType.RichTextCellType = New FarPoint.Win.Spread.CellType.RichTextCellType()
        Dim RichTextCellType47 As FarPoint.Win.Spread.CellType.RichTextCellType = New FarPoint.Win.Spread.CellType.RichTextCellType()
        Dim RichTextCellType48 As FarPoint.Win.Spread.CellType.RichTextCellType = New FarPoint.Win.Spread.CellType.RichTextCellType()
        Dim RichTextCellType49 As FarPoint.Win.Spread.CellType.RichTextCellType = New FarPoint.Win.Spread.CellType.RichTextCellType()
        Dim RichTextCellType50 As FarPoint.Win.Spread.CellType.RichTextCellType = New FarPoint.Win.Spread.CellType.RichTextCellType()
        Dim RichTextCellType51 As FarPoint.Win.Spread.CellType.RichTextCellType = New FarPoint.Win.Spread.CellType.RichTextCellType()
        Dim RichTextCellType52 As FarPoint.Win.Spread.CellType.RichTextCellType = New FarPoint.Win.Spread.CellType.RichTextCellType()
        Dim RichTextCellType53 As FarPoint.Win.Spread.CellType.RichTextCellType = New FarPoint.Win.Spread.CellType.RichTextCellType()
        Dim RichTextCellType54 As FarPoint.Win.Spread.CellType.RichTextCellType = New FarPoint.Win.Spread.CellType.RichTextCellType()
        Dim RichTextCellType55 As FarPoint.Win.Spread.CellType.RichTextCellType = New FarPoint.Win.Spread.CellType.RichTextCellType()
        Dim RichTextCellType56 As FarPoint.Win.Spread.CellType.RichTextCellType = New FarPoint.Win.Spread.CellType.RichTextCellType()
        Dim RichTextCellType57 As FarPoint.Win.Spread.CellType.RichTextCellType = New FarPoint.Win.Spread.CellType.RichTextCellType()
        Dim RichTextCellType58 As FarPoint.Win.Spread.CellType.RichTextCellType = New FarPoint.Win.Spread.CellType.RichTextCellType()
        Dim RichTextCellType59 As FarPoint.Win.Spread.CellType.RichTextCellType = New FarPoint.Win.Spread.CellType.RichTextCellType()
        Dim RichTextCellType60 As FarPoint.Win.Spread.CellType.RichTextCellType = New FarPoint.Win.Spread.CellType.RichTextCellType()
        Dim NumberCellType61 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType62 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType63 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType64 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType65 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType66 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType67 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType68 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType69 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType70 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType71 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType72 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType73 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType74 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType75 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType76 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType77 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType78 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType79 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType80 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim cultureInfo As System.Globalization.CultureInfo = New System.Globalization.CultureInfo("en-US", False)
        Dim TextCellType6 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType7 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType8 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType9 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType10 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType11 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType12 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType13 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType14 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType15 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType16 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType17 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType18 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType19 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType20 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmExportTurnCountPad))
        Me.btmCopyEB = New System.Windows.Forms.Button()
        Me.btnCopyNB = New System.Windows.Forms.Button()
        Me.lblStreetNameWB = New System.Windows.Forms.Label()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.txtStreetNameWB = New System.Windows.Forms.TextBox()
        Me.txtStreetNameEB = New System.Windows.Forms.TextBox()
        Me.StudyInfo = New FarPoint.Win.Spread.SheetView()
        Me.lblStreetNameEB = New System.Windows.Forms.Label()
        Me.btnXLSPath = New System.Windows.Forms.Button()
        Me.txtXLSFilePath = New System.Windows.Forms.TextBox()
        Me.Cars = New FarPoint.Win.Spread.SheetView()
        Me.lblExcelFilePath = New System.Windows.Forms.Label()
        Me.txtFileName = New System.Windows.Forms.TextBox()
        Me.vaExpCountPad = New FarPoint.Win.Spread.FpSpread()
        Me.Trucks = New FarPoint.Win.Spread.SheetView()
        Me.Bank3 = New FarPoint.Win.Spread.SheetView()
        Me.Bank4 = New FarPoint.Win.Spread.SheetView()
        Me.lblFileName = New System.Windows.Forms.Label()
        Me.txtSiteCode = New System.Windows.Forms.TextBox()
        Me.lblSiteCode = New System.Windows.Forms.Label()
        Me.txtInterval = New System.Windows.Forms.TextBox()
        Me.frExportParms = New System.Windows.Forms.GroupBox()
        Me.frExport2UTDF = New System.Windows.Forms.GroupBox()
        Me.txtExportHour = New System.Windows.Forms.MaskedTextBox()
        Me.btnExport2UTDF = New System.Windows.Forms.Button()
        Me.btnPetraProPath = New System.Windows.Forms.Button()
        Me.txtPetraProFilePath = New System.Windows.Forms.TextBox()
        Me.lblPetraProFilePath = New System.Windows.Forms.Label()
        Me.lblInterval = New System.Windows.Forms.Label()
        Me.txtStartTime = New System.Windows.Forms.TextBox()
        Me.lblStartTime = New System.Windows.Forms.Label()
        Me.txtStudyDate = New System.Windows.Forms.TextBox()
        Me.lblStudyDate = New System.Windows.Forms.Label()
        Me.btnExportToExcel = New System.Windows.Forms.Button()
        Me.txtStreetNameSB = New System.Windows.Forms.TextBox()
        Me.lblStreet2Name = New System.Windows.Forms.Label()
        Me.txtStreetNameNB = New System.Windows.Forms.TextBox()
        Me.lblStreetNameNB = New System.Windows.Forms.Label()
        Me.btnExport2PetraPro = New System.Windows.Forms.Button()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.diaExportPath = New System.Windows.Forms.FolderBrowserDialog()
        Me.vaUTDFData = New FarPoint.Win.Spread.FpSpread()
        Me.SheetView6 = New FarPoint.Win.Spread.SheetView()
        Me.lblStatus = New System.Windows.Forms.Label()
        CType(Me.StudyInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Cars, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.vaExpCountPad, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Trucks, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Bank3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Bank4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frExportParms.SuspendLayout()
        Me.frExport2UTDF.SuspendLayout()
        CType(Me.vaUTDFData, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SheetView6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btmCopyEB
        '
        Me.btmCopyEB.BackColor = System.Drawing.Color.SteelBlue
        Me.btmCopyEB.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btmCopyEB.ForeColor = System.Drawing.Color.White
        Me.btmCopyEB.Location = New System.Drawing.Point(595, 339)
        Me.btmCopyEB.Name = "btmCopyEB"
        Me.btmCopyEB.Size = New System.Drawing.Size(64, 24)
        Me.btmCopyEB.TabIndex = 90
        Me.btmCopyEB.Text = "Copy EB"
        Me.btmCopyEB.UseVisualStyleBackColor = False
        '
        'btnCopyNB
        '
        Me.btnCopyNB.BackColor = System.Drawing.Color.SteelBlue
        Me.btnCopyNB.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCopyNB.ForeColor = System.Drawing.Color.White
        Me.btnCopyNB.Location = New System.Drawing.Point(595, 269)
        Me.btnCopyNB.Name = "btnCopyNB"
        Me.btnCopyNB.Size = New System.Drawing.Size(64, 24)
        Me.btnCopyNB.TabIndex = 89
        Me.btnCopyNB.Text = "Copy NB"
        Me.btnCopyNB.UseVisualStyleBackColor = False
        '
        'lblStreetNameWB
        '
        Me.lblStreetNameWB.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblStreetNameWB.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStreetNameWB.ForeColor = System.Drawing.Color.Black
        Me.lblStreetNameWB.Location = New System.Drawing.Point(5, 339)
        Me.lblStreetNameWB.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblStreetNameWB.Name = "lblStreetNameWB"
        Me.lblStreetNameWB.Size = New System.Drawing.Size(140, 24)
        Me.lblStreetNameWB.TabIndex = 87
        Me.lblStreetNameWB.Text = "WB Street"
        Me.lblStreetNameWB.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnExit
        '
        Me.btnExit.BackColor = System.Drawing.Color.SteelBlue
        Me.btnExit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExit.ForeColor = System.Drawing.Color.White
        Me.btnExit.Location = New System.Drawing.Point(609, 438)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(61, 39)
        Me.btnExit.TabIndex = 11
        Me.btnExit.Text = "Exit"
        Me.btnExit.UseVisualStyleBackColor = False
        '
        'txtStreetNameWB
        '
        Me.txtStreetNameWB.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStreetNameWB.Location = New System.Drawing.Point(150, 339)
        Me.txtStreetNameWB.Name = "txtStreetNameWB"
        Me.txtStreetNameWB.Size = New System.Drawing.Size(320, 22)
        Me.txtStreetNameWB.TabIndex = 8
        '
        'txtStreetNameEB
        '
        Me.txtStreetNameEB.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStreetNameEB.Location = New System.Drawing.Point(150, 304)
        Me.txtStreetNameEB.Name = "txtStreetNameEB"
        Me.txtStreetNameEB.Size = New System.Drawing.Size(320, 22)
        Me.txtStreetNameEB.TabIndex = 7
        '
        'StudyInfo
        '
        Me.StudyInfo.Reset()
        Me.StudyInfo.SheetName = "Study Info"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.StudyInfo.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.StudyInfo.ColumnCount = 2
        Me.StudyInfo.RowCount = 10
        Me.StudyInfo.Cells.Get(0, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.StudyInfo.Cells.Get(0, 0).CellType = TextCellType1
        Me.StudyInfo.Cells.Get(0, 0).Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StudyInfo.Cells.Get(0, 0).ForeColor = System.Drawing.Color.Black
        Me.StudyInfo.Cells.Get(0, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.StudyInfo.Cells.Get(0, 0).Value = "File Path"
        Me.StudyInfo.Cells.Get(0, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.StudyInfo.Cells.Get(1, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.StudyInfo.Cells.Get(1, 0).Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StudyInfo.Cells.Get(1, 0).ForeColor = System.Drawing.Color.Black
        Me.StudyInfo.Cells.Get(1, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.StudyInfo.Cells.Get(1, 0).Value = "File Name"
        Me.StudyInfo.Cells.Get(1, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.StudyInfo.Cells.Get(2, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.StudyInfo.Cells.Get(2, 0).Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StudyInfo.Cells.Get(2, 0).ForeColor = System.Drawing.Color.Black
        Me.StudyInfo.Cells.Get(2, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.StudyInfo.Cells.Get(2, 0).Value = "Date"
        Me.StudyInfo.Cells.Get(2, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.StudyInfo.Cells.Get(3, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.StudyInfo.Cells.Get(3, 0).Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StudyInfo.Cells.Get(3, 0).ForeColor = System.Drawing.Color.Black
        Me.StudyInfo.Cells.Get(3, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.StudyInfo.Cells.Get(3, 0).Value = "Start Time"
        Me.StudyInfo.Cells.Get(3, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.StudyInfo.Cells.Get(3, 1).CellType = TextCellType2
        Me.StudyInfo.Cells.Get(4, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.StudyInfo.Cells.Get(4, 0).Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StudyInfo.Cells.Get(4, 0).ForeColor = System.Drawing.Color.Black
        Me.StudyInfo.Cells.Get(4, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.StudyInfo.Cells.Get(4, 0).Value = "Interval"
        Me.StudyInfo.Cells.Get(4, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.StudyInfo.Cells.Get(5, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.StudyInfo.Cells.Get(5, 0).Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StudyInfo.Cells.Get(5, 0).ForeColor = System.Drawing.Color.Black
        Me.StudyInfo.Cells.Get(5, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.StudyInfo.Cells.Get(5, 0).Value = "Site Code"
        Me.StudyInfo.Cells.Get(5, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.StudyInfo.Cells.Get(6, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.StudyInfo.Cells.Get(6, 0).Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StudyInfo.Cells.Get(6, 0).ForeColor = System.Drawing.Color.Black
        Me.StudyInfo.Cells.Get(6, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.StudyInfo.Cells.Get(6, 0).Value = "NB Street"
        Me.StudyInfo.Cells.Get(6, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.StudyInfo.Cells.Get(7, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.StudyInfo.Cells.Get(7, 0).Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StudyInfo.Cells.Get(7, 0).ForeColor = System.Drawing.Color.Black
        Me.StudyInfo.Cells.Get(7, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.StudyInfo.Cells.Get(7, 0).Value = "SB Street"
        Me.StudyInfo.Cells.Get(7, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.StudyInfo.Cells.Get(8, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.StudyInfo.Cells.Get(8, 0).Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StudyInfo.Cells.Get(8, 0).ForeColor = System.Drawing.Color.Black
        Me.StudyInfo.Cells.Get(8, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.StudyInfo.Cells.Get(8, 0).Value = "EB Street"
        Me.StudyInfo.Cells.Get(8, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.StudyInfo.Cells.Get(9, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.StudyInfo.Cells.Get(9, 0).Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StudyInfo.Cells.Get(9, 0).ForeColor = System.Drawing.Color.Black
        Me.StudyInfo.Cells.Get(9, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.StudyInfo.Cells.Get(9, 0).Value = "WB Street"
        Me.StudyInfo.Cells.Get(9, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.StudyInfo.ColumnHeader.Visible = False
        Me.StudyInfo.Columns.Get(0).BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.StudyInfo.Columns.Get(0).ForeColor = System.Drawing.Color.Black
        Me.StudyInfo.Columns.Get(0).Width = 85.0!
        Me.StudyInfo.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.StudyInfo.Columns.Get(1).Width = 200.0!
        Me.StudyInfo.RowHeader.Columns.Default.Resizable = False
        Me.StudyInfo.RowHeader.Visible = False
        Me.StudyInfo.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'lblStreetNameEB
        '
        Me.lblStreetNameEB.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblStreetNameEB.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStreetNameEB.ForeColor = System.Drawing.Color.Black
        Me.lblStreetNameEB.Location = New System.Drawing.Point(5, 304)
        Me.lblStreetNameEB.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblStreetNameEB.Name = "lblStreetNameEB"
        Me.lblStreetNameEB.Size = New System.Drawing.Size(140, 24)
        Me.lblStreetNameEB.TabIndex = 85
        Me.lblStreetNameEB.Text = "EB Street "
        Me.lblStreetNameEB.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnXLSPath
        '
        Me.btnXLSPath.BackColor = System.Drawing.Color.SteelBlue
        Me.btnXLSPath.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnXLSPath.ForeColor = System.Drawing.Color.White
        Me.btnXLSPath.Location = New System.Drawing.Point(595, 20)
        Me.btnXLSPath.Name = "btnXLSPath"
        Me.btnXLSPath.Size = New System.Drawing.Size(64, 24)
        Me.btnXLSPath.TabIndex = 84
        Me.btnXLSPath.Text = "Change"
        Me.btnXLSPath.UseVisualStyleBackColor = False
        '
        'txtXLSFilePath
        '
        Me.txtXLSFilePath.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtXLSFilePath.Location = New System.Drawing.Point(150, 20)
        Me.txtXLSFilePath.Name = "txtXLSFilePath"
        Me.txtXLSFilePath.Size = New System.Drawing.Size(391, 22)
        Me.txtXLSFilePath.TabIndex = 1
        '
        'Cars
        '
        Me.Cars.Reset()
        Me.Cars.SheetName = "Cars"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.Cars.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.Cars.ColumnCount = 21
        Me.Cars.Cells.Get(0, 0).Value = "Time"
        Me.Cars.Cells.Get(0, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.Cars.Cells.Get(0, 1).Value = "Peds"
        Me.Cars.Cells.Get(0, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.Cars.Cells.Get(0, 2).Value = "SB  Right"
        Me.Cars.Cells.Get(0, 3).Value = "SB Thru"
        Me.Cars.Cells.Get(0, 4).Value = "SB Left"
        Me.Cars.Cells.Get(0, 5).Value = "SB UTrn"
        Me.Cars.Cells.Get(0, 6).Value = "Peds"
        Me.Cars.Cells.Get(0, 7).Value = "WB Right"
        Me.Cars.Cells.Get(0, 8).Value = "WB Thru"
        Me.Cars.Cells.Get(0, 9).Value = "WB Left"
        Me.Cars.Cells.Get(0, 10).Value = "WB Utrn"
        Me.Cars.Cells.Get(0, 11).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.Cars.Cells.Get(0, 11).Value = "Peds"
        Me.Cars.Cells.Get(0, 12).Value = "NB Right"
        Me.Cars.Cells.Get(0, 13).Value = "NB Thru"
        Me.Cars.Cells.Get(0, 14).Value = "NB Left"
        Me.Cars.Cells.Get(0, 15).Value = "NB UTrn"
        Me.Cars.Cells.Get(0, 16).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.Cars.Cells.Get(0, 16).Value = "Peds"
        Me.Cars.Cells.Get(0, 17).Value = "EB Right"
        Me.Cars.Cells.Get(0, 18).Value = "EB Thru"
        Me.Cars.Cells.Get(0, 19).Value = "EB Left"
        Me.Cars.Cells.Get(0, 20).Value = "EB UTrn"
        Me.Cars.Columns.Get(0).CellType = TextCellType3
        Me.Cars.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.Cars.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NumberCellType1.DecimalPlaces = 0
        Me.Cars.Columns.Get(1).CellType = NumberCellType1
        Me.Cars.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.Cars.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Cars.Columns.Get(1).Width = 40.0!
        NumberCellType2.DecimalPlaces = 0
        Me.Cars.Columns.Get(2).CellType = NumberCellType2
        Me.Cars.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.Cars.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NumberCellType3.DecimalPlaces = 0
        Me.Cars.Columns.Get(3).CellType = NumberCellType3
        Me.Cars.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.Cars.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Cars.Columns.Get(3).Width = 64.0!
        NumberCellType4.DecimalPlaces = 0
        Me.Cars.Columns.Get(4).CellType = NumberCellType4
        Me.Cars.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.Cars.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Cars.Columns.Get(4).Width = 40.0!
        NumberCellType5.DecimalPlaces = 0
        Me.Cars.Columns.Get(5).CellType = NumberCellType5
        Me.Cars.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.Cars.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Cars.Columns.Get(5).Width = 40.0!
        NumberCellType6.DecimalPlaces = 0
        Me.Cars.Columns.Get(6).CellType = NumberCellType6
        Me.Cars.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.Cars.Columns.Get(6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Cars.Columns.Get(6).Width = 40.0!
        NumberCellType7.DecimalPlaces = 0
        Me.Cars.Columns.Get(7).CellType = NumberCellType7
        Me.Cars.Columns.Get(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.Cars.Columns.Get(7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Cars.Columns.Get(7).Width = 40.0!
        NumberCellType8.DecimalPlaces = 0
        Me.Cars.Columns.Get(8).CellType = NumberCellType8
        Me.Cars.Columns.Get(8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.Cars.Columns.Get(8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Cars.Columns.Get(8).Width = 40.0!
        NumberCellType9.DecimalPlaces = 0
        Me.Cars.Columns.Get(9).CellType = NumberCellType9
        Me.Cars.Columns.Get(9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.Cars.Columns.Get(9).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Cars.Columns.Get(9).Width = 40.0!
        NumberCellType10.DecimalPlaces = 0
        Me.Cars.Columns.Get(10).CellType = NumberCellType10
        Me.Cars.Columns.Get(10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.Cars.Columns.Get(10).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Cars.Columns.Get(10).Width = 40.0!
        NumberCellType11.DecimalPlaces = 0
        Me.Cars.Columns.Get(11).CellType = NumberCellType11
        Me.Cars.Columns.Get(11).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.Cars.Columns.Get(11).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Cars.Columns.Get(11).Width = 40.0!
        NumberCellType12.DecimalPlaces = 0
        Me.Cars.Columns.Get(12).CellType = NumberCellType12
        Me.Cars.Columns.Get(12).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.Cars.Columns.Get(12).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Cars.Columns.Get(12).Width = 40.0!
        NumberCellType13.DecimalPlaces = 0
        Me.Cars.Columns.Get(13).CellType = NumberCellType13
        Me.Cars.Columns.Get(13).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.Cars.Columns.Get(13).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Cars.Columns.Get(13).Width = 40.0!
        NumberCellType14.DecimalPlaces = 0
        Me.Cars.Columns.Get(14).CellType = NumberCellType14
        Me.Cars.Columns.Get(14).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.Cars.Columns.Get(14).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Cars.Columns.Get(14).Width = 40.0!
        NumberCellType15.DecimalPlaces = 0
        Me.Cars.Columns.Get(15).CellType = NumberCellType15
        Me.Cars.Columns.Get(15).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.Cars.Columns.Get(15).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Cars.Columns.Get(15).Width = 40.0!
        NumberCellType16.DecimalPlaces = 0
        Me.Cars.Columns.Get(16).CellType = NumberCellType16
        Me.Cars.Columns.Get(16).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.Cars.Columns.Get(16).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Cars.Columns.Get(16).Width = 40.0!
        NumberCellType17.DecimalPlaces = 0
        Me.Cars.Columns.Get(17).CellType = NumberCellType17
        Me.Cars.Columns.Get(17).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.Cars.Columns.Get(17).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Cars.Columns.Get(17).Width = 40.0!
        NumberCellType18.DecimalPlaces = 0
        Me.Cars.Columns.Get(18).CellType = NumberCellType18
        Me.Cars.Columns.Get(18).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.Cars.Columns.Get(18).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Cars.Columns.Get(18).Width = 40.0!
        NumberCellType19.DecimalPlaces = 0
        Me.Cars.Columns.Get(19).CellType = NumberCellType19
        Me.Cars.Columns.Get(19).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.Cars.Columns.Get(19).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Cars.Columns.Get(19).Width = 40.0!
        NumberCellType20.DecimalPlaces = 0
        Me.Cars.Columns.Get(20).CellType = NumberCellType20
        Me.Cars.Columns.Get(20).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.Cars.Columns.Get(20).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Cars.Columns.Get(20).Width = 40.0!
        Me.Cars.RowHeader.Columns.Default.Resizable = False
        Me.Cars.Rows.Get(0).BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        TextCellType4.Multiline = True
        Me.Cars.Rows.Get(0).CellType = TextCellType4
        Me.Cars.Rows.Get(0).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cars.Rows.Get(0).Height = 40.0!
        Me.Cars.Rows.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.Cars.Rows.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Cars.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'lblExcelFilePath
        '
        Me.lblExcelFilePath.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblExcelFilePath.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblExcelFilePath.ForeColor = System.Drawing.Color.Black
        Me.lblExcelFilePath.Location = New System.Drawing.Point(5, 20)
        Me.lblExcelFilePath.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblExcelFilePath.Name = "lblExcelFilePath"
        Me.lblExcelFilePath.Size = New System.Drawing.Size(140, 24)
        Me.lblExcelFilePath.TabIndex = 82
        Me.lblExcelFilePath.Text = ".XLS File Path"
        Me.lblExcelFilePath.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtFileName
        '
        Me.txtFileName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFileName.Location = New System.Drawing.Point(150, 90)
        Me.txtFileName.Name = "txtFileName"
        Me.txtFileName.Size = New System.Drawing.Size(391, 22)
        Me.txtFileName.TabIndex = 3
        '
        'vaExpCountPad
        '
        Me.vaExpCountPad.AccessibleDescription = "vaExpCountPad, Cars, Row 0, Column 0, Time"
        Me.vaExpCountPad.BackColor = System.Drawing.SystemColors.Control
        Me.vaExpCountPad.Location = New System.Drawing.Point(676, 12)
        Me.vaExpCountPad.Name = "vaExpCountPad"
        Me.vaExpCountPad.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.StudyInfo, Me.Cars, Me.Trucks, Me.Bank3, Me.Bank4})
        Me.vaExpCountPad.Size = New System.Drawing.Size(918, 418)
        Me.vaExpCountPad.TabIndex = 27
        Me.vaExpCountPad.Visible = False
        Me.vaExpCountPad.ActiveSheetIndex = 1
        '
        'Trucks
        '
        Me.Trucks.Reset()
        Me.Trucks.SheetName = "Trucks"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.Trucks.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.Trucks.ColumnCount = 21
        Me.Trucks.RowCount = 200
        Me.Trucks.ActiveColumnIndex = 8
        Me.Trucks.ActiveRowIndex = 1
        Me.Trucks.Cells.Get(0, 0).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Trucks.Cells.Get(0, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.Trucks.Cells.Get(0, 0).Value = "Time"
        Me.Trucks.Cells.Get(0, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        RichTextCellType1.Multiline = True
        RichTextCellType1.WordWrap = True
        Me.Trucks.Cells.Get(0, 1).CellType = RichTextCellType1
        Me.Trucks.Cells.Get(0, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Trucks.Cells.Get(0, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.Trucks.Cells.Get(0, 1).Value = "Bikes"
        RichTextCellType2.WordWrap = True
        Me.Trucks.Cells.Get(0, 2).CellType = RichTextCellType2
        Me.Trucks.Cells.Get(0, 2).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Trucks.Cells.Get(0, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.Trucks.Cells.Get(0, 2).Value = "SB  Right"
        RichTextCellType3.WordWrap = True
        Me.Trucks.Cells.Get(0, 3).CellType = RichTextCellType3
        Me.Trucks.Cells.Get(0, 3).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Trucks.Cells.Get(0, 3).Value = "SB Thru"
        RichTextCellType4.WordWrap = True
        Me.Trucks.Cells.Get(0, 4).CellType = RichTextCellType4
        Me.Trucks.Cells.Get(0, 4).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Trucks.Cells.Get(0, 4).Value = "SB Left"
        RichTextCellType5.WordWrap = True
        Me.Trucks.Cells.Get(0, 5).CellType = RichTextCellType5
        Me.Trucks.Cells.Get(0, 5).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Trucks.Cells.Get(0, 5).Value = "SB UTrn"
        RichTextCellType6.WordWrap = True
        Me.Trucks.Cells.Get(0, 6).CellType = RichTextCellType6
        Me.Trucks.Cells.Get(0, 6).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Trucks.Cells.Get(0, 6).Value = "Bikes"
        RichTextCellType7.WordWrap = True
        Me.Trucks.Cells.Get(0, 7).CellType = RichTextCellType7
        Me.Trucks.Cells.Get(0, 7).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Trucks.Cells.Get(0, 7).Value = "WB Right"
        RichTextCellType8.WordWrap = True
        Me.Trucks.Cells.Get(0, 8).CellType = RichTextCellType8
        Me.Trucks.Cells.Get(0, 8).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Trucks.Cells.Get(0, 8).Value = "WB Thru"
        RichTextCellType9.WordWrap = True
        Me.Trucks.Cells.Get(0, 9).CellType = RichTextCellType9
        Me.Trucks.Cells.Get(0, 9).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Trucks.Cells.Get(0, 9).Value = "WB Left"
        RichTextCellType10.WordWrap = True
        Me.Trucks.Cells.Get(0, 10).CellType = RichTextCellType10
        Me.Trucks.Cells.Get(0, 10).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Trucks.Cells.Get(0, 10).Value = "WB Utrn"
        RichTextCellType11.WordWrap = True
        Me.Trucks.Cells.Get(0, 11).CellType = RichTextCellType11
        Me.Trucks.Cells.Get(0, 11).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Trucks.Cells.Get(0, 11).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.Trucks.Cells.Get(0, 11).Value = "Bikes"
        RichTextCellType12.WordWrap = True
        Me.Trucks.Cells.Get(0, 12).CellType = RichTextCellType12
        Me.Trucks.Cells.Get(0, 12).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Trucks.Cells.Get(0, 12).Value = "NB Right"
        RichTextCellType13.WordWrap = True
        Me.Trucks.Cells.Get(0, 13).CellType = RichTextCellType13
        Me.Trucks.Cells.Get(0, 13).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Trucks.Cells.Get(0, 13).Value = "NB Thru"
        RichTextCellType14.WordWrap = True
        Me.Trucks.Cells.Get(0, 14).CellType = RichTextCellType14
        Me.Trucks.Cells.Get(0, 14).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Trucks.Cells.Get(0, 14).Value = "NB Left"
        RichTextCellType15.WordWrap = True
        Me.Trucks.Cells.Get(0, 15).CellType = RichTextCellType15
        Me.Trucks.Cells.Get(0, 15).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Trucks.Cells.Get(0, 15).Value = "NB UTrn"
        RichTextCellType16.WordWrap = True
        Me.Trucks.Cells.Get(0, 16).CellType = RichTextCellType16
        Me.Trucks.Cells.Get(0, 16).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Trucks.Cells.Get(0, 16).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.Trucks.Cells.Get(0, 16).Value = "Bikes"
        RichTextCellType17.WordWrap = True
        Me.Trucks.Cells.Get(0, 17).CellType = RichTextCellType17
        Me.Trucks.Cells.Get(0, 17).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Trucks.Cells.Get(0, 17).Value = "EB Right"
        RichTextCellType18.WordWrap = True
        Me.Trucks.Cells.Get(0, 18).CellType = RichTextCellType18
        Me.Trucks.Cells.Get(0, 18).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Trucks.Cells.Get(0, 18).Value = "EB Thru"
        RichTextCellType19.WordWrap = True
        Me.Trucks.Cells.Get(0, 19).CellType = RichTextCellType19
        Me.Trucks.Cells.Get(0, 19).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Trucks.Cells.Get(0, 19).Value = "EB Left"
        RichTextCellType20.WordWrap = True
        Me.Trucks.Cells.Get(0, 20).CellType = RichTextCellType20
        Me.Trucks.Cells.Get(0, 20).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Trucks.Cells.Get(0, 20).Value = "EB UTrn"
        Me.Trucks.Columns.Get(0).CellType = TextCellType5
        Me.Trucks.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.Trucks.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NumberCellType21.DecimalPlaces = 0
        Me.Trucks.Columns.Get(1).CellType = NumberCellType21
        Me.Trucks.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.Trucks.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Trucks.Columns.Get(1).Width = 40.0!
        NumberCellType22.DecimalPlaces = 0
        Me.Trucks.Columns.Get(2).CellType = NumberCellType22
        Me.Trucks.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.Trucks.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Trucks.Columns.Get(2).Width = 40.0!
        NumberCellType23.DecimalPlaces = 0
        Me.Trucks.Columns.Get(3).CellType = NumberCellType23
        Me.Trucks.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.Trucks.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Trucks.Columns.Get(3).Width = 40.0!
        NumberCellType24.DecimalPlaces = 0
        Me.Trucks.Columns.Get(4).CellType = NumberCellType24
        Me.Trucks.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.Trucks.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Trucks.Columns.Get(4).Width = 40.0!
        NumberCellType25.DecimalPlaces = 0
        Me.Trucks.Columns.Get(5).CellType = NumberCellType25
        Me.Trucks.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.Trucks.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Trucks.Columns.Get(5).Width = 40.0!
        NumberCellType26.DecimalPlaces = 0
        Me.Trucks.Columns.Get(6).CellType = NumberCellType26
        Me.Trucks.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.Trucks.Columns.Get(6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Trucks.Columns.Get(6).Width = 40.0!
        NumberCellType27.DecimalPlaces = 0
        Me.Trucks.Columns.Get(7).CellType = NumberCellType27
        Me.Trucks.Columns.Get(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.Trucks.Columns.Get(7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Trucks.Columns.Get(7).Width = 40.0!
        NumberCellType28.DecimalPlaces = 0
        Me.Trucks.Columns.Get(8).CellType = NumberCellType28
        Me.Trucks.Columns.Get(8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.Trucks.Columns.Get(8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Trucks.Columns.Get(8).Width = 40.0!
        NumberCellType29.DecimalPlaces = 0
        Me.Trucks.Columns.Get(9).CellType = NumberCellType29
        Me.Trucks.Columns.Get(9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.Trucks.Columns.Get(9).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Trucks.Columns.Get(9).Width = 40.0!
        NumberCellType30.DecimalPlaces = 0
        Me.Trucks.Columns.Get(10).CellType = NumberCellType30
        Me.Trucks.Columns.Get(10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.Trucks.Columns.Get(10).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Trucks.Columns.Get(10).Width = 40.0!
        NumberCellType31.DecimalPlaces = 0
        Me.Trucks.Columns.Get(11).CellType = NumberCellType31
        Me.Trucks.Columns.Get(11).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.Trucks.Columns.Get(11).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Trucks.Columns.Get(11).Width = 40.0!
        NumberCellType32.DecimalPlaces = 0
        Me.Trucks.Columns.Get(12).CellType = NumberCellType32
        Me.Trucks.Columns.Get(12).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.Trucks.Columns.Get(12).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Trucks.Columns.Get(12).Width = 40.0!
        NumberCellType33.DecimalPlaces = 0
        Me.Trucks.Columns.Get(13).CellType = NumberCellType33
        Me.Trucks.Columns.Get(13).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.Trucks.Columns.Get(13).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Trucks.Columns.Get(13).Width = 40.0!
        NumberCellType34.DecimalPlaces = 0
        Me.Trucks.Columns.Get(14).CellType = NumberCellType34
        Me.Trucks.Columns.Get(14).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.Trucks.Columns.Get(14).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Trucks.Columns.Get(14).Width = 40.0!
        NumberCellType35.DecimalPlaces = 0
        Me.Trucks.Columns.Get(15).CellType = NumberCellType35
        Me.Trucks.Columns.Get(15).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.Trucks.Columns.Get(15).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Trucks.Columns.Get(15).Width = 40.0!
        NumberCellType36.DecimalPlaces = 0
        Me.Trucks.Columns.Get(16).CellType = NumberCellType36
        Me.Trucks.Columns.Get(16).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.Trucks.Columns.Get(16).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Trucks.Columns.Get(16).Width = 40.0!
        NumberCellType37.DecimalPlaces = 0
        Me.Trucks.Columns.Get(17).CellType = NumberCellType37
        Me.Trucks.Columns.Get(17).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.Trucks.Columns.Get(17).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Trucks.Columns.Get(17).Width = 40.0!
        NumberCellType38.DecimalPlaces = 0
        Me.Trucks.Columns.Get(18).CellType = NumberCellType38
        Me.Trucks.Columns.Get(18).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.Trucks.Columns.Get(18).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Trucks.Columns.Get(18).Width = 40.0!
        NumberCellType39.DecimalPlaces = 0
        Me.Trucks.Columns.Get(19).CellType = NumberCellType39
        Me.Trucks.Columns.Get(19).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.Trucks.Columns.Get(19).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Trucks.Columns.Get(19).Width = 40.0!
        NumberCellType40.DecimalPlaces = 0
        Me.Trucks.Columns.Get(20).CellType = NumberCellType40
        Me.Trucks.Columns.Get(20).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.Trucks.Columns.Get(20).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Trucks.Columns.Get(20).Width = 40.0!
        Me.Trucks.RowHeader.Columns.Default.Resizable = False
        Me.Trucks.Rows.Get(0).BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Trucks.Rows.Get(0).Height = 40.0!
        Me.Trucks.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'Bank3
        '
        Me.Bank3.Reset()
        Me.Bank3.SheetName = "Bank3"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.Bank3.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.Bank3.ColumnCount = 21
        Me.Bank3.ActiveColumnIndex = 5
        Me.Bank3.ActiveRowIndex = 1
        Me.Bank3.Cells.Get(0, 0).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Bank3.Cells.Get(0, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.Bank3.Cells.Get(0, 0).Value = "Time"
        Me.Bank3.Cells.Get(0, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        RichTextCellType21.Multiline = True
        RichTextCellType21.WordWrap = True
        Me.Bank3.Cells.Get(0, 1).CellType = RichTextCellType21
        Me.Bank3.Cells.Get(0, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Bank3.Cells.Get(0, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        RichTextCellType22.WordWrap = True
        Me.Bank3.Cells.Get(0, 2).CellType = RichTextCellType22
        Me.Bank3.Cells.Get(0, 2).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Bank3.Cells.Get(0, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.Bank3.Cells.Get(0, 2).Value = "SB  Right"
        Me.Bank3.Cells.Get(0, 2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        RichTextCellType23.WordWrap = True
        Me.Bank3.Cells.Get(0, 3).CellType = RichTextCellType23
        Me.Bank3.Cells.Get(0, 3).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Bank3.Cells.Get(0, 3).Value = "SB Thru"
        Me.Bank3.Cells.Get(0, 3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        RichTextCellType24.WordWrap = True
        Me.Bank3.Cells.Get(0, 4).CellType = RichTextCellType24
        Me.Bank3.Cells.Get(0, 4).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Bank3.Cells.Get(0, 4).Value = "SB Left"
        RichTextCellType25.WordWrap = True
        Me.Bank3.Cells.Get(0, 5).CellType = RichTextCellType25
        Me.Bank3.Cells.Get(0, 5).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Bank3.Cells.Get(0, 5).Value = "SB UTrn"
        RichTextCellType26.WordWrap = True
        Me.Bank3.Cells.Get(0, 6).CellType = RichTextCellType26
        Me.Bank3.Cells.Get(0, 6).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        RichTextCellType27.WordWrap = True
        Me.Bank3.Cells.Get(0, 7).CellType = RichTextCellType27
        Me.Bank3.Cells.Get(0, 7).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Bank3.Cells.Get(0, 7).Value = "WB Right"
        RichTextCellType28.WordWrap = True
        Me.Bank3.Cells.Get(0, 8).CellType = RichTextCellType28
        Me.Bank3.Cells.Get(0, 8).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Bank3.Cells.Get(0, 8).Value = "WB Thru"
        RichTextCellType29.WordWrap = True
        Me.Bank3.Cells.Get(0, 9).CellType = RichTextCellType29
        Me.Bank3.Cells.Get(0, 9).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Bank3.Cells.Get(0, 9).Value = "WB Left"
        RichTextCellType30.WordWrap = True
        Me.Bank3.Cells.Get(0, 10).CellType = RichTextCellType30
        Me.Bank3.Cells.Get(0, 10).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Bank3.Cells.Get(0, 10).Value = "WB Utrn"
        RichTextCellType31.WordWrap = True
        Me.Bank3.Cells.Get(0, 11).CellType = RichTextCellType31
        Me.Bank3.Cells.Get(0, 11).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Bank3.Cells.Get(0, 11).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        RichTextCellType32.WordWrap = True
        Me.Bank3.Cells.Get(0, 12).CellType = RichTextCellType32
        Me.Bank3.Cells.Get(0, 12).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Bank3.Cells.Get(0, 12).Value = "NB Right"
        RichTextCellType33.WordWrap = True
        Me.Bank3.Cells.Get(0, 13).CellType = RichTextCellType33
        Me.Bank3.Cells.Get(0, 13).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Bank3.Cells.Get(0, 13).Value = "NB Thru"
        RichTextCellType34.WordWrap = True
        Me.Bank3.Cells.Get(0, 14).CellType = RichTextCellType34
        Me.Bank3.Cells.Get(0, 14).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Bank3.Cells.Get(0, 14).Value = "NB Left"
        RichTextCellType35.WordWrap = True
        Me.Bank3.Cells.Get(0, 15).CellType = RichTextCellType35
        Me.Bank3.Cells.Get(0, 15).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Bank3.Cells.Get(0, 15).Value = "NB UTrn"
        RichTextCellType36.WordWrap = True
        Me.Bank3.Cells.Get(0, 16).CellType = RichTextCellType36
        Me.Bank3.Cells.Get(0, 16).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Bank3.Cells.Get(0, 16).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        RichTextCellType37.WordWrap = True
        Me.Bank3.Cells.Get(0, 17).CellType = RichTextCellType37
        Me.Bank3.Cells.Get(0, 17).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Bank3.Cells.Get(0, 17).Value = "EB Right"
        RichTextCellType38.WordWrap = True
        Me.Bank3.Cells.Get(0, 18).CellType = RichTextCellType38
        Me.Bank3.Cells.Get(0, 18).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Bank3.Cells.Get(0, 18).Value = "EB Thru"
        RichTextCellType39.WordWrap = True
        Me.Bank3.Cells.Get(0, 19).CellType = RichTextCellType39
        Me.Bank3.Cells.Get(0, 19).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Bank3.Cells.Get(0, 19).Value = "EB Left"
        RichTextCellType40.WordWrap = True
        Me.Bank3.Cells.Get(0, 20).CellType = RichTextCellType40
        Me.Bank3.Cells.Get(0, 20).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Bank3.Cells.Get(0, 20).Value = "EB UTrn"
        Me.Bank3.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.Bank3.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NumberCellType41.DecimalPlaces = 0
        Me.Bank3.Columns.Get(1).CellType = NumberCellType41
        Me.Bank3.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.Bank3.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Bank3.Columns.Get(1).Width = 40.0!
        NumberCellType42.DecimalPlaces = 0
        Me.Bank3.Columns.Get(2).CellType = NumberCellType42
        Me.Bank3.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.Bank3.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Bank3.Columns.Get(2).Width = 40.0!
        NumberCellType43.DecimalPlaces = 0
        Me.Bank3.Columns.Get(3).CellType = NumberCellType43
        Me.Bank3.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.Bank3.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Bank3.Columns.Get(3).Width = 40.0!
        NumberCellType44.DecimalPlaces = 0
        Me.Bank3.Columns.Get(4).CellType = NumberCellType44
        Me.Bank3.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.Bank3.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Bank3.Columns.Get(4).Width = 40.0!
        NumberCellType45.DecimalPlaces = 0
        Me.Bank3.Columns.Get(5).CellType = NumberCellType45
        Me.Bank3.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.Bank3.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Bank3.Columns.Get(5).Width = 40.0!
        NumberCellType46.DecimalPlaces = 0
        Me.Bank3.Columns.Get(6).CellType = NumberCellType46
        Me.Bank3.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.Bank3.Columns.Get(6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Bank3.Columns.Get(6).Width = 40.0!
        NumberCellType47.DecimalPlaces = 0
        Me.Bank3.Columns.Get(7).CellType = NumberCellType47
        Me.Bank3.Columns.Get(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.Bank3.Columns.Get(7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Bank3.Columns.Get(7).Width = 40.0!
        NumberCellType48.DecimalPlaces = 0
        Me.Bank3.Columns.Get(8).CellType = NumberCellType48
        Me.Bank3.Columns.Get(8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.Bank3.Columns.Get(8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Bank3.Columns.Get(8).Width = 40.0!
        NumberCellType49.DecimalPlaces = 0
        Me.Bank3.Columns.Get(9).CellType = NumberCellType49
        Me.Bank3.Columns.Get(9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.Bank3.Columns.Get(9).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Bank3.Columns.Get(9).Width = 40.0!
        NumberCellType50.DecimalPlaces = 0
        Me.Bank3.Columns.Get(10).CellType = NumberCellType50
        Me.Bank3.Columns.Get(10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.Bank3.Columns.Get(10).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Bank3.Columns.Get(10).Width = 40.0!
        NumberCellType51.DecimalPlaces = 0
        Me.Bank3.Columns.Get(11).CellType = NumberCellType51
        Me.Bank3.Columns.Get(11).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.Bank3.Columns.Get(11).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Bank3.Columns.Get(11).Width = 40.0!
        NumberCellType52.DecimalPlaces = 0
        Me.Bank3.Columns.Get(12).CellType = NumberCellType52
        Me.Bank3.Columns.Get(12).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.Bank3.Columns.Get(12).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Bank3.Columns.Get(12).Width = 40.0!
        NumberCellType53.DecimalPlaces = 0
        Me.Bank3.Columns.Get(13).CellType = NumberCellType53
        Me.Bank3.Columns.Get(13).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.Bank3.Columns.Get(13).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Bank3.Columns.Get(13).Width = 40.0!
        NumberCellType54.DecimalPlaces = 0
        Me.Bank3.Columns.Get(14).CellType = NumberCellType54
        Me.Bank3.Columns.Get(14).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.Bank3.Columns.Get(14).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Bank3.Columns.Get(14).Width = 40.0!
        NumberCellType55.DecimalPlaces = 0
        Me.Bank3.Columns.Get(15).CellType = NumberCellType55
        Me.Bank3.Columns.Get(15).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.Bank3.Columns.Get(15).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Bank3.Columns.Get(15).Width = 40.0!
        NumberCellType56.DecimalPlaces = 0
        Me.Bank3.Columns.Get(16).CellType = NumberCellType56
        Me.Bank3.Columns.Get(16).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.Bank3.Columns.Get(16).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Bank3.Columns.Get(16).Width = 40.0!
        NumberCellType57.DecimalPlaces = 0
        Me.Bank3.Columns.Get(17).CellType = NumberCellType57
        Me.Bank3.Columns.Get(17).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.Bank3.Columns.Get(17).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Bank3.Columns.Get(17).Width = 40.0!
        NumberCellType58.DecimalPlaces = 0
        Me.Bank3.Columns.Get(18).CellType = NumberCellType58
        Me.Bank3.Columns.Get(18).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.Bank3.Columns.Get(18).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Bank3.Columns.Get(18).Width = 40.0!
        NumberCellType59.DecimalPlaces = 0
        Me.Bank3.Columns.Get(19).CellType = NumberCellType59
        Me.Bank3.Columns.Get(19).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.Bank3.Columns.Get(19).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Bank3.Columns.Get(19).Width = 40.0!
        NumberCellType60.DecimalPlaces = 0
        Me.Bank3.Columns.Get(20).CellType = NumberCellType60
        Me.Bank3.Columns.Get(20).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.Bank3.Columns.Get(20).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Bank3.Columns.Get(20).Width = 40.0!
        Me.Bank3.RowHeader.Columns.Default.Resizable = False
        Me.Bank3.Rows.Get(0).BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Bank3.Rows.Get(0).Height = 40.0!
        Me.Bank3.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'Bank4
        '
        Me.Bank4.Reset()
        Me.Bank4.SheetName = "Bank4"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.Bank4.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.Bank4.ColumnCount = 21
        Me.Bank4.ActiveColumnIndex = 13
        Me.Bank4.ActiveRowIndex = 4
        Me.Bank4.Cells.Get(0, 0).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Bank4.Cells.Get(0, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.Bank4.Cells.Get(0, 0).Value = "Time"
        Me.Bank4.Cells.Get(0, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        RichTextCellType41.Multiline = True
        RichTextCellType41.WordWrap = True
        Me.Bank4.Cells.Get(0, 1).CellType = RichTextCellType41
        Me.Bank4.Cells.Get(0, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Bank4.Cells.Get(0, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        RichTextCellType42.WordWrap = True
        Me.Bank4.Cells.Get(0, 2).CellType = RichTextCellType42
        Me.Bank4.Cells.Get(0, 2).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Bank4.Cells.Get(0, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.Bank4.Cells.Get(0, 2).Value = "SB  Right"
        RichTextCellType43.WordWrap = True
        Me.Bank4.Cells.Get(0, 3).CellType = RichTextCellType43
        Me.Bank4.Cells.Get(0, 3).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Bank4.Cells.Get(0, 3).Value = "SB Thru"
        RichTextCellType44.WordWrap = True
        Me.Bank4.Cells.Get(0, 4).CellType = RichTextCellType44
        Me.Bank4.Cells.Get(0, 4).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Bank4.Cells.Get(0, 4).Value = "SB Left"
        RichTextCellType45.WordWrap = True
        Me.Bank4.Cells.Get(0, 5).CellType = RichTextCellType45
        Me.Bank4.Cells.Get(0, 5).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Bank4.Cells.Get(0, 5).Value = "SB UTrn"
        RichTextCellType46.WordWrap = True
        Me.Bank4.Cells.Get(0, 6).CellType = RichTextCellType46
        Me.Bank4.Cells.Get(0, 6).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        RichTextCellType47.WordWrap = True
        Me.Bank4.Cells.Get(0, 7).CellType = RichTextCellType47
        Me.Bank4.Cells.Get(0, 7).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Bank4.Cells.Get(0, 7).Value = "WB Right"
        RichTextCellType48.WordWrap = True
        Me.Bank4.Cells.Get(0, 8).CellType = RichTextCellType48
        Me.Bank4.Cells.Get(0, 8).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Bank4.Cells.Get(0, 8).Value = "WB Thru"
        RichTextCellType49.WordWrap = True
        Me.Bank4.Cells.Get(0, 9).CellType = RichTextCellType49
        Me.Bank4.Cells.Get(0, 9).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Bank4.Cells.Get(0, 9).Value = "WB Left"
        RichTextCellType50.WordWrap = True
        Me.Bank4.Cells.Get(0, 10).CellType = RichTextCellType50
        Me.Bank4.Cells.Get(0, 10).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Bank4.Cells.Get(0, 10).Value = "WB Utrn"
        RichTextCellType51.WordWrap = True
        Me.Bank4.Cells.Get(0, 11).CellType = RichTextCellType51
        Me.Bank4.Cells.Get(0, 11).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Bank4.Cells.Get(0, 11).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        RichTextCellType52.WordWrap = True
        Me.Bank4.Cells.Get(0, 12).CellType = RichTextCellType52
        Me.Bank4.Cells.Get(0, 12).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Bank4.Cells.Get(0, 12).Value = "NB Right"
        RichTextCellType53.WordWrap = True
        Me.Bank4.Cells.Get(0, 13).CellType = RichTextCellType53
        Me.Bank4.Cells.Get(0, 13).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Bank4.Cells.Get(0, 13).Value = "NB Thru"
        RichTextCellType54.WordWrap = True
        Me.Bank4.Cells.Get(0, 14).CellType = RichTextCellType54
        Me.Bank4.Cells.Get(0, 14).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Bank4.Cells.Get(0, 14).Value = "NB Left"
        RichTextCellType55.WordWrap = True
        Me.Bank4.Cells.Get(0, 15).CellType = RichTextCellType55
        Me.Bank4.Cells.Get(0, 15).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Bank4.Cells.Get(0, 15).Value = "NB UTrn"
        RichTextCellType56.WordWrap = True
        Me.Bank4.Cells.Get(0, 16).CellType = RichTextCellType56
        Me.Bank4.Cells.Get(0, 16).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Bank4.Cells.Get(0, 16).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        RichTextCellType57.WordWrap = True
        Me.Bank4.Cells.Get(0, 17).CellType = RichTextCellType57
        Me.Bank4.Cells.Get(0, 17).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Bank4.Cells.Get(0, 17).Value = "EB Right"
        RichTextCellType58.WordWrap = True
        Me.Bank4.Cells.Get(0, 18).CellType = RichTextCellType58
        Me.Bank4.Cells.Get(0, 18).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Bank4.Cells.Get(0, 18).Value = "EB Thru"
        RichTextCellType59.WordWrap = True
        Me.Bank4.Cells.Get(0, 19).CellType = RichTextCellType59
        Me.Bank4.Cells.Get(0, 19).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Bank4.Cells.Get(0, 19).Value = "EB Left"
        RichTextCellType60.WordWrap = True
        Me.Bank4.Cells.Get(0, 20).CellType = RichTextCellType60
        Me.Bank4.Cells.Get(0, 20).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Bank4.Cells.Get(0, 20).Value = "EB UTrn"
        Me.Bank4.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.Bank4.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NumberCellType61.DecimalPlaces = 0
        Me.Bank4.Columns.Get(1).CellType = NumberCellType61
        Me.Bank4.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.Bank4.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Bank4.Columns.Get(1).Width = 40.0!
        NumberCellType62.DecimalPlaces = 0
        Me.Bank4.Columns.Get(2).CellType = NumberCellType62
        Me.Bank4.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.Bank4.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Bank4.Columns.Get(2).Width = 40.0!
        NumberCellType63.DecimalPlaces = 0
        Me.Bank4.Columns.Get(3).CellType = NumberCellType63
        Me.Bank4.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.Bank4.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Bank4.Columns.Get(3).Width = 40.0!
        NumberCellType64.DecimalPlaces = 0
        Me.Bank4.Columns.Get(4).CellType = NumberCellType64
        Me.Bank4.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.Bank4.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Bank4.Columns.Get(4).Width = 40.0!
        NumberCellType65.DecimalPlaces = 0
        Me.Bank4.Columns.Get(5).CellType = NumberCellType65
        Me.Bank4.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.Bank4.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Bank4.Columns.Get(5).Width = 40.0!
        NumberCellType66.DecimalPlaces = 0
        Me.Bank4.Columns.Get(6).CellType = NumberCellType66
        Me.Bank4.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.Bank4.Columns.Get(6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Bank4.Columns.Get(6).Width = 40.0!
        NumberCellType67.DecimalPlaces = 0
        Me.Bank4.Columns.Get(7).CellType = NumberCellType67
        Me.Bank4.Columns.Get(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.Bank4.Columns.Get(7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Bank4.Columns.Get(7).Width = 40.0!
        NumberCellType68.DecimalPlaces = 0
        Me.Bank4.Columns.Get(8).CellType = NumberCellType68
        Me.Bank4.Columns.Get(8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.Bank4.Columns.Get(8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Bank4.Columns.Get(8).Width = 40.0!
        NumberCellType69.DecimalPlaces = 0
        Me.Bank4.Columns.Get(9).CellType = NumberCellType69
        Me.Bank4.Columns.Get(9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.Bank4.Columns.Get(9).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Bank4.Columns.Get(9).Width = 40.0!
        NumberCellType70.DecimalPlaces = 0
        Me.Bank4.Columns.Get(10).CellType = NumberCellType70
        Me.Bank4.Columns.Get(10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.Bank4.Columns.Get(10).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Bank4.Columns.Get(10).Width = 40.0!
        NumberCellType71.DecimalPlaces = 0
        Me.Bank4.Columns.Get(11).CellType = NumberCellType71
        Me.Bank4.Columns.Get(11).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.Bank4.Columns.Get(11).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Bank4.Columns.Get(11).Width = 40.0!
        NumberCellType72.DecimalPlaces = 0
        Me.Bank4.Columns.Get(12).CellType = NumberCellType72
        Me.Bank4.Columns.Get(12).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.Bank4.Columns.Get(12).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Bank4.Columns.Get(12).Width = 40.0!
        NumberCellType73.DecimalPlaces = 0
        Me.Bank4.Columns.Get(13).CellType = NumberCellType73
        Me.Bank4.Columns.Get(13).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.Bank4.Columns.Get(13).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Bank4.Columns.Get(13).Width = 40.0!
        NumberCellType74.DecimalPlaces = 0
        Me.Bank4.Columns.Get(14).CellType = NumberCellType74
        Me.Bank4.Columns.Get(14).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.Bank4.Columns.Get(14).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Bank4.Columns.Get(14).Width = 40.0!
        NumberCellType75.DecimalPlaces = 0
        Me.Bank4.Columns.Get(15).CellType = NumberCellType75
        Me.Bank4.Columns.Get(15).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.Bank4.Columns.Get(15).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Bank4.Columns.Get(15).Width = 40.0!
        NumberCellType76.DecimalPlaces = 0
        Me.Bank4.Columns.Get(16).CellType = NumberCellType76
        Me.Bank4.Columns.Get(16).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.Bank4.Columns.Get(16).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Bank4.Columns.Get(16).Width = 40.0!
        NumberCellType77.DecimalPlaces = 0
        Me.Bank4.Columns.Get(17).CellType = NumberCellType77
        Me.Bank4.Columns.Get(17).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.Bank4.Columns.Get(17).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Bank4.Columns.Get(17).Width = 40.0!
        NumberCellType78.DecimalPlaces = 0
        Me.Bank4.Columns.Get(18).CellType = NumberCellType78
        Me.Bank4.Columns.Get(18).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.Bank4.Columns.Get(18).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Bank4.Columns.Get(18).Width = 40.0!
        NumberCellType79.DecimalPlaces = 0
        Me.Bank4.Columns.Get(19).CellType = NumberCellType79
        Me.Bank4.Columns.Get(19).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.Bank4.Columns.Get(19).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Bank4.Columns.Get(19).Width = 40.0!
        NumberCellType80.DecimalPlaces = 0
        Me.Bank4.Columns.Get(20).CellType = NumberCellType80
        Me.Bank4.Columns.Get(20).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.Bank4.Columns.Get(20).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Bank4.Columns.Get(20).Width = 40.0!
        Me.Bank4.RowHeader.Columns.Default.Resizable = False
        Me.Bank4.Rows.Get(0).BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Bank4.Rows.Get(0).Height = 40.0!
        Me.Bank4.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'lblFileName
        '
        Me.lblFileName.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblFileName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFileName.ForeColor = System.Drawing.Color.Black
        Me.lblFileName.Location = New System.Drawing.Point(5, 90)
        Me.lblFileName.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblFileName.Name = "lblFileName"
        Me.lblFileName.Size = New System.Drawing.Size(140, 24)
        Me.lblFileName.TabIndex = 80
        Me.lblFileName.Text = "File Name"
        Me.lblFileName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtSiteCode
        '
        Me.txtSiteCode.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSiteCode.Location = New System.Drawing.Point(150, 187)
        Me.txtSiteCode.Name = "txtSiteCode"
        Me.txtSiteCode.Size = New System.Drawing.Size(75, 22)
        Me.txtSiteCode.TabIndex = 4
        '
        'lblSiteCode
        '
        Me.lblSiteCode.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblSiteCode.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSiteCode.ForeColor = System.Drawing.Color.Black
        Me.lblSiteCode.Location = New System.Drawing.Point(5, 187)
        Me.lblSiteCode.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblSiteCode.Name = "lblSiteCode"
        Me.lblSiteCode.Size = New System.Drawing.Size(140, 24)
        Me.lblSiteCode.TabIndex = 78
        Me.lblSiteCode.Text = "Site Code"
        Me.lblSiteCode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtInterval
        '
        Me.txtInterval.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtInterval.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInterval.Location = New System.Drawing.Point(508, 140)
        Me.txtInterval.Name = "txtInterval"
        Me.txtInterval.Size = New System.Drawing.Size(33, 22)
        Me.txtInterval.TabIndex = 77
        '
        'frExportParms
        '
        Me.frExportParms.Controls.Add(Me.frExport2UTDF)
        Me.frExportParms.Controls.Add(Me.btnPetraProPath)
        Me.frExportParms.Controls.Add(Me.txtPetraProFilePath)
        Me.frExportParms.Controls.Add(Me.lblPetraProFilePath)
        Me.frExportParms.Controls.Add(Me.btmCopyEB)
        Me.frExportParms.Controls.Add(Me.btnCopyNB)
        Me.frExportParms.Controls.Add(Me.txtStreetNameWB)
        Me.frExportParms.Controls.Add(Me.lblStreetNameWB)
        Me.frExportParms.Controls.Add(Me.txtStreetNameEB)
        Me.frExportParms.Controls.Add(Me.lblStreetNameEB)
        Me.frExportParms.Controls.Add(Me.btnXLSPath)
        Me.frExportParms.Controls.Add(Me.txtXLSFilePath)
        Me.frExportParms.Controls.Add(Me.lblExcelFilePath)
        Me.frExportParms.Controls.Add(Me.txtFileName)
        Me.frExportParms.Controls.Add(Me.lblFileName)
        Me.frExportParms.Controls.Add(Me.txtSiteCode)
        Me.frExportParms.Controls.Add(Me.lblSiteCode)
        Me.frExportParms.Controls.Add(Me.txtInterval)
        Me.frExportParms.Controls.Add(Me.lblInterval)
        Me.frExportParms.Controls.Add(Me.txtStartTime)
        Me.frExportParms.Controls.Add(Me.lblStartTime)
        Me.frExportParms.Controls.Add(Me.txtStudyDate)
        Me.frExportParms.Controls.Add(Me.lblStudyDate)
        Me.frExportParms.Controls.Add(Me.btnExportToExcel)
        Me.frExportParms.Controls.Add(Me.txtStreetNameSB)
        Me.frExportParms.Controls.Add(Me.lblStreet2Name)
        Me.frExportParms.Controls.Add(Me.txtStreetNameNB)
        Me.frExportParms.Controls.Add(Me.lblStreetNameNB)
        Me.frExportParms.Controls.Add(Me.btnExport2PetraPro)
        Me.frExportParms.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frExportParms.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.frExportParms.Location = New System.Drawing.Point(3, 2)
        Me.frExportParms.Name = "frExportParms"
        Me.frExportParms.Size = New System.Drawing.Size(667, 428)
        Me.frExportParms.TabIndex = 26
        Me.frExportParms.TabStop = False
        Me.frExportParms.Text = "Export Parameters"
        '
        'frExport2UTDF
        '
        Me.frExport2UTDF.Controls.Add(Me.txtExportHour)
        Me.frExport2UTDF.Controls.Add(Me.btnExport2UTDF)
        Me.frExport2UTDF.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.frExport2UTDF.Location = New System.Drawing.Point(492, 380)
        Me.frExport2UTDF.Name = "frExport2UTDF"
        Me.frExport2UTDF.Size = New System.Drawing.Size(167, 43)
        Me.frExport2UTDF.TabIndex = 94
        Me.frExport2UTDF.TabStop = False
        Me.frExport2UTDF.Text = "Export to UTDF"
        '
        'txtExportHour
        '
        Me.txtExportHour.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtExportHour.Location = New System.Drawing.Point(10, 18)
        Me.txtExportHour.Mask = "90:00"
        Me.txtExportHour.Name = "txtExportHour"
        Me.txtExportHour.Size = New System.Drawing.Size(68, 21)
        Me.txtExportHour.TabIndex = 91
        Me.txtExportHour.ValidatingType = GetType(Date)
        '
        'btnExport2UTDF
        '
        Me.btnExport2UTDF.BackColor = System.Drawing.Color.SteelBlue
        Me.btnExport2UTDF.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExport2UTDF.ForeColor = System.Drawing.Color.White
        Me.btnExport2UTDF.Location = New System.Drawing.Point(90, 14)
        Me.btnExport2UTDF.Name = "btnExport2UTDF"
        Me.btnExport2UTDF.Size = New System.Drawing.Size(64, 26)
        Me.btnExport2UTDF.TabIndex = 90
        Me.btnExport2UTDF.Text = "Export"
        Me.btnExport2UTDF.UseVisualStyleBackColor = False
        '
        'btnPetraProPath
        '
        Me.btnPetraProPath.BackColor = System.Drawing.Color.SteelBlue
        Me.btnPetraProPath.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPetraProPath.ForeColor = System.Drawing.Color.White
        Me.btnPetraProPath.Location = New System.Drawing.Point(595, 50)
        Me.btnPetraProPath.Name = "btnPetraProPath"
        Me.btnPetraProPath.Size = New System.Drawing.Size(64, 24)
        Me.btnPetraProPath.TabIndex = 93
        Me.btnPetraProPath.Text = "Change"
        Me.btnPetraProPath.UseVisualStyleBackColor = False
        '
        'txtPetraProFilePath
        '
        Me.txtPetraProFilePath.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPetraProFilePath.Location = New System.Drawing.Point(150, 50)
        Me.txtPetraProFilePath.Name = "txtPetraProFilePath"
        Me.txtPetraProFilePath.Size = New System.Drawing.Size(391, 22)
        Me.txtPetraProFilePath.TabIndex = 2
        '
        'lblPetraProFilePath
        '
        Me.lblPetraProFilePath.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblPetraProFilePath.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPetraProFilePath.ForeColor = System.Drawing.Color.Black
        Me.lblPetraProFilePath.Location = New System.Drawing.Point(5, 50)
        Me.lblPetraProFilePath.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblPetraProFilePath.Name = "lblPetraProFilePath"
        Me.lblPetraProFilePath.Size = New System.Drawing.Size(140, 24)
        Me.lblPetraProFilePath.TabIndex = 91
        Me.lblPetraProFilePath.Text = "PetraPro File Path"
        Me.lblPetraProFilePath.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblInterval
        '
        Me.lblInterval.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblInterval.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInterval.ForeColor = System.Drawing.Color.Black
        Me.lblInterval.Location = New System.Drawing.Point(434, 140)
        Me.lblInterval.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblInterval.Name = "lblInterval"
        Me.lblInterval.Size = New System.Drawing.Size(69, 24)
        Me.lblInterval.TabIndex = 76
        Me.lblInterval.Text = "Interval"
        Me.lblInterval.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtStartTime
        '
        Me.txtStartTime.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtStartTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStartTime.Location = New System.Drawing.Point(335, 140)
        Me.txtStartTime.Name = "txtStartTime"
        Me.txtStartTime.Size = New System.Drawing.Size(82, 22)
        Me.txtStartTime.TabIndex = 75
        '
        'lblStartTime
        '
        Me.lblStartTime.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblStartTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStartTime.ForeColor = System.Drawing.Color.Black
        Me.lblStartTime.Location = New System.Drawing.Point(248, 140)
        Me.lblStartTime.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblStartTime.Name = "lblStartTime"
        Me.lblStartTime.Size = New System.Drawing.Size(82, 24)
        Me.lblStartTime.TabIndex = 74
        Me.lblStartTime.Text = "Start Time"
        Me.lblStartTime.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtStudyDate
        '
        Me.txtStudyDate.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtStudyDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStudyDate.Location = New System.Drawing.Point(150, 140)
        Me.txtStudyDate.Name = "txtStudyDate"
        Me.txtStudyDate.Size = New System.Drawing.Size(93, 22)
        Me.txtStudyDate.TabIndex = 73
        '
        'lblStudyDate
        '
        Me.lblStudyDate.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblStudyDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStudyDate.ForeColor = System.Drawing.Color.Black
        Me.lblStudyDate.Location = New System.Drawing.Point(5, 140)
        Me.lblStudyDate.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblStudyDate.Name = "lblStudyDate"
        Me.lblStudyDate.Size = New System.Drawing.Size(140, 24)
        Me.lblStudyDate.TabIndex = 72
        Me.lblStudyDate.Text = "Study Date"
        Me.lblStudyDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnExportToExcel
        '
        Me.btnExportToExcel.BackColor = System.Drawing.Color.SteelBlue
        Me.btnExportToExcel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExportToExcel.ForeColor = System.Drawing.Color.White
        Me.btnExportToExcel.Location = New System.Drawing.Point(267, 394)
        Me.btnExportToExcel.Name = "btnExportToExcel"
        Me.btnExportToExcel.Size = New System.Drawing.Size(139, 34)
        Me.btnExportToExcel.TabIndex = 10
        Me.btnExportToExcel.Text = "Export To Excel (.xls)"
        Me.btnExportToExcel.UseVisualStyleBackColor = False
        '
        'txtStreetNameSB
        '
        Me.txtStreetNameSB.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStreetNameSB.Location = New System.Drawing.Point(150, 269)
        Me.txtStreetNameSB.Name = "txtStreetNameSB"
        Me.txtStreetNameSB.Size = New System.Drawing.Size(320, 22)
        Me.txtStreetNameSB.TabIndex = 6
        '
        'lblStreet2Name
        '
        Me.lblStreet2Name.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblStreet2Name.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStreet2Name.ForeColor = System.Drawing.Color.Black
        Me.lblStreet2Name.Location = New System.Drawing.Point(5, 269)
        Me.lblStreet2Name.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblStreet2Name.Name = "lblStreet2Name"
        Me.lblStreet2Name.Size = New System.Drawing.Size(140, 24)
        Me.lblStreet2Name.TabIndex = 69
        Me.lblStreet2Name.Text = "SB Street"
        Me.lblStreet2Name.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtStreetNameNB
        '
        Me.txtStreetNameNB.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStreetNameNB.Location = New System.Drawing.Point(150, 235)
        Me.txtStreetNameNB.Name = "txtStreetNameNB"
        Me.txtStreetNameNB.Size = New System.Drawing.Size(320, 22)
        Me.txtStreetNameNB.TabIndex = 5
        '
        'lblStreetNameNB
        '
        Me.lblStreetNameNB.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblStreetNameNB.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStreetNameNB.ForeColor = System.Drawing.Color.Black
        Me.lblStreetNameNB.Location = New System.Drawing.Point(5, 235)
        Me.lblStreetNameNB.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblStreetNameNB.Name = "lblStreetNameNB"
        Me.lblStreetNameNB.Size = New System.Drawing.Size(140, 24)
        Me.lblStreetNameNB.TabIndex = 67
        Me.lblStreetNameNB.Text = "NB Street"
        Me.lblStreetNameNB.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnExport2PetraPro
        '
        Me.btnExport2PetraPro.BackColor = System.Drawing.Color.SteelBlue
        Me.btnExport2PetraPro.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExport2PetraPro.ForeColor = System.Drawing.Color.White
        Me.btnExport2PetraPro.Location = New System.Drawing.Point(6, 394)
        Me.btnExport2PetraPro.Name = "btnExport2PetraPro"
        Me.btnExport2PetraPro.Size = New System.Drawing.Size(139, 29)
        Me.btnExport2PetraPro.TabIndex = 9
        Me.btnExport2PetraPro.Text = "Export To PetraPro"
        Me.btnExport2PetraPro.UseVisualStyleBackColor = False
        '
        'vaUTDFData
        '
        Me.vaUTDFData.AccessibleDescription = "vaUTDFData, Cars+, Row 0, Column 0, Time"
        Me.vaUTDFData.BackColor = System.Drawing.SystemColors.Control
        Me.vaUTDFData.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.vaUTDFData.Location = New System.Drawing.Point(676, 478)
        Me.vaUTDFData.Name = "vaUTDFData"
        Me.vaUTDFData.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.SheetView6})
        Me.vaUTDFData.Size = New System.Drawing.Size(918, 200)
        Me.vaUTDFData.TabIndex = 28
        Me.vaUTDFData.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.vaUTDFData.Visible = False
        '
        'SheetView6
        '
        Me.SheetView6.Reset()
        Me.SheetView6.SheetName = "UTDF"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.SheetView6.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.SheetView6.ColumnCount = 15
        Me.SheetView6.RowCount = 4
        Me.SheetView6.Cells.Get(0, 0).Value = "Turning Movement Count"
        Me.SheetView6.Cells.Get(1, 0).Value = "15 Minute Counts"
        Me.SheetView6.Cells.Get(2, 0).Value = "Date"
        Me.SheetView6.Cells.Get(2, 1).Value = "Time"
        Me.SheetView6.Cells.Get(2, 2).Value = "INTID"
        Me.SheetView6.Cells.Get(2, 3).Value = "NBL"
        Me.SheetView6.Cells.Get(2, 4).Value = "NBT"
        Me.SheetView6.Cells.Get(2, 5).Value = "NBR"
        Me.SheetView6.Cells.Get(2, 6).Value = "SBL"
        Me.SheetView6.Cells.Get(2, 7).Value = "SBT"
        Me.SheetView6.Cells.Get(2, 8).Value = "SBR"
        Me.SheetView6.Cells.Get(2, 9).Value = "EBL"
        Me.SheetView6.Cells.Get(2, 10).Value = "EBT"
        Me.SheetView6.Cells.Get(2, 11).Value = "EBR"
        Me.SheetView6.Cells.Get(2, 12).Value = "WBL"
        Me.SheetView6.Cells.Get(2, 13).Value = "WBT"
        Me.SheetView6.Cells.Get(2, 14).Value = "WBR"
        Me.SheetView6.Cells.Get(3, 2).ParseFormatInfo = CType(cultureInfo.NumberFormat.Clone, System.Globalization.NumberFormatInfo)
        CType(Me.SheetView6.Cells.Get(3, 2).ParseFormatInfo, System.Globalization.NumberFormatInfo).NumberDecimalDigits = 0
        CType(Me.SheetView6.Cells.Get(3, 2).ParseFormatInfo, System.Globalization.NumberFormatInfo).NumberGroupSizes = New Integer() {0}
        Me.SheetView6.Cells.Get(3, 2).ParseFormatString = "n"
        Me.SheetView6.Cells.Get(3, 2).Value = 1
        Me.SheetView6.Columns.Get(0).CellType = TextCellType6
        Me.SheetView6.Columns.Get(0).Width = 140.0!
        Me.SheetView6.Columns.Get(1).CellType = TextCellType7
        Me.SheetView6.Columns.Get(1).Width = 35.0!
        Me.SheetView6.Columns.Get(2).CellType = TextCellType8
        Me.SheetView6.Columns.Get(2).Width = 35.0!
        Me.SheetView6.Columns.Get(3).CellType = TextCellType9
        Me.SheetView6.Columns.Get(3).Width = 35.0!
        Me.SheetView6.Columns.Get(4).CellType = TextCellType10
        Me.SheetView6.Columns.Get(4).Width = 35.0!
        Me.SheetView6.Columns.Get(5).CellType = TextCellType11
        Me.SheetView6.Columns.Get(5).Width = 35.0!
        Me.SheetView6.Columns.Get(6).CellType = TextCellType12
        Me.SheetView6.Columns.Get(6).Width = 35.0!
        Me.SheetView6.Columns.Get(7).CellType = TextCellType13
        Me.SheetView6.Columns.Get(7).Width = 35.0!
        Me.SheetView6.Columns.Get(8).CellType = TextCellType14
        Me.SheetView6.Columns.Get(8).Width = 35.0!
        Me.SheetView6.Columns.Get(9).CellType = TextCellType15
        Me.SheetView6.Columns.Get(9).Width = 35.0!
        Me.SheetView6.Columns.Get(10).CellType = TextCellType16
        Me.SheetView6.Columns.Get(10).Width = 35.0!
        Me.SheetView6.Columns.Get(11).CellType = TextCellType17
        Me.SheetView6.Columns.Get(11).Width = 35.0!
        Me.SheetView6.Columns.Get(12).CellType = TextCellType18
        Me.SheetView6.Columns.Get(12).Width = 35.0!
        Me.SheetView6.Columns.Get(13).CellType = TextCellType19
        Me.SheetView6.Columns.Get(13).Width = 35.0!
        Me.SheetView6.Columns.Get(14).CellType = TextCellType20
        Me.SheetView6.Columns.Get(14).Width = 35.0!
        Me.SheetView6.RowHeader.Columns.Default.Resizable = False
        Me.SheetView6.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'lblStatus
        '
        Me.lblStatus.BackColor = System.Drawing.Color.LightBlue
        Me.lblStatus.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatus.ForeColor = System.Drawing.Color.Black
        Me.lblStatus.Location = New System.Drawing.Point(6, 457)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(548, 20)
        Me.lblStatus.TabIndex = 137
        Me.lblStatus.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblStatus.Visible = False
        '
        'frmExportTurnCountPad
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Gainsboro
        Me.ClientSize = New System.Drawing.Size(1663, 690)
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.vaUTDFData)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.vaExpCountPad)
        Me.Controls.Add(Me.frExportParms)
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmExportTurnCountPad"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Export Options"
        CType(Me.StudyInfo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Cars, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.vaExpCountPad, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Trucks, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Bank3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Bank4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frExportParms.ResumeLayout(False)
        Me.frExportParms.PerformLayout()
        Me.frExport2UTDF.ResumeLayout(False)
        Me.frExport2UTDF.PerformLayout()
        CType(Me.vaUTDFData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SheetView6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
