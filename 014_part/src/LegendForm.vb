' A legend dialog for PE header scan results. The constructor applies a fixed skin to the close
' button and sets every text through the localizer. The paint handler then draws a coloured swatch
' beside each label. Each label is tied to one SliderStep, and ColorCell.ColorOfStatus supplies
' the colour for that step.
Imports Localizator, Utils, cmn
Imports System.ComponentModel

Public Class LegendForm

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        Me.InitializeComponent()

        ' Set appearance
        Me.btnClose.LookAndFeel.SkinName = LockedSkinName

        ' Localize
        Me.Localize()

    End Sub

    Private Sub Localize()

        Me.lblPGuide.Text = SG.Get(1253, "Procedure GUID:")
        Me.lblProcedure.Text = SG.Get(1254, "Procedure symbol:")
        Me.lblLibraryProcedure.Text = SG.Get(1255, "Library procedure:")
        Me.lblLibrary.Text = SG.Get(1256, "Library name:")
        Me.lblType.Text = SG.Get(1257, "Procedure type:")
        Me.lblAddress.Text = SG.Get(1258, "Procedure address:")
        Me.lblDelEnt.Text = SG.Get(1259, "Delay-load entry:")
        Me.btnClose.Text = SG.Get(1011, "Close")
        Me.Text = SG.Get(1260, "PE Header scan results")

    End Sub

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        Me.Close()

    End Sub

#Region " Drawing "

    ''' <summary>
    ''' The swatches are painted straight onto the form, so they are redrawn on every paint. The
    ''' labels are not listed in step order; each pairing is fixed here.
    ''' </summary>
    Private Sub ScanForm_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs)

        Dim g As Graphics = e.Graphics

        DrawLegendBox(g, Me.lblPGuide, SliderStep.Step0)
        DrawLegendBox(g, Me.lblAddress, SliderStep.Step3)
        DrawLegendBox(g, Me.lblProcedure, SliderStep.Step1)
        DrawLegendBox(g, Me.lblLibraryProcedure, SliderStep.Step2)
        DrawLegendBox(g, Me.lblLibrary, SliderStep.Step4)
        DrawLegendBox(g, Me.lblType, SliderStep.Step5)
        DrawLegendBox(g, Me.lblDelEnt, SliderStep.Step6)

    End Sub

    ''' <summary>
    ''' Each swatch is a 20 by 10 box whose left edge sits 30 pixels left of the label, 3 pixels
    ''' below its top. For a label at (100, 40), the box spans x 70 to 90 and y 43 to 53, leaving a
    ''' 10 pixel gap before the text.
    ''' </summary>
    Private Shared Sub DrawLegendBox(ByVal g As Graphics, ByVal lbl As System.Windows.Forms.Label, ByVal status As SliderStep)

        Dim borderPen As New Pen(Color.Black)
        Dim fillBrush As Brush = New Pen(ColorCell.ColorOfStatus(status)).Brush

        g.FillRectangle(fillBrush, lbl.Location.X - 30, lbl.Location.Y + 3, 20, 10)
        ' The border is drawn after the fill so that the outline sits on top of the colour.
        g.DrawRectangle(borderPen, lbl.Location.X - 30, lbl.Location.Y + 3, 20, 10)

    End Sub

#End Region

End Class
