<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAWOS
    Inherits System.Windows.Forms.Form


    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents bgwDownloader As System.ComponentModel.BackgroundWorker
    Friend WithEvents lblEtiDensity As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents lblEtiTemp As System.Windows.Forms.Label
    Friend WithEvents lblEtiQNH As System.Windows.Forms.Label
    Friend WithEvents lblTA As System.Windows.Forms.Label
    Friend WithEvents lblQNH As System.Windows.Forms.Label
    Friend WithEvents lblQNHinches As System.Windows.Forms.Label
    Friend WithEvents pnlLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents picDisplay1 As System.Windows.Forms.PictureBox
    Friend WithEvents picDisplay2 As System.Windows.Forms.PictureBox
    Friend WithEvents lblTempC As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblTempF As System.Windows.Forms.Label
    Friend WithEvents lblDensity As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lblEtiVisibility As System.Windows.Forms.Label
    Friend WithEvents lblVIS As System.Windows.Forms.Label
    Friend WithEvents lblVISum As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents lblTL As System.Windows.Forms.Label
    Friend WithEvents lblDewpointC As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents lblDewPointF As System.Windows.Forms.Label
    Friend WithEvents lblEtiDewpoint As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents lblCloudType1 As System.Windows.Forms.Label
    Friend WithEvents lblCloudFt1 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents lblCloudType2 As System.Windows.Forms.Label
    Friend WithEvents lblCloudFt2 As System.Windows.Forms.Label
    Friend WithEvents lbl98 As System.Windows.Forms.Label
    Friend WithEvents label99 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents lblCloudType3 As System.Windows.Forms.Label
    Friend WithEvents lblCloudFt3 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents lblQFEleft As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents lblRVRrightUnit As System.Windows.Forms.Label
    Friend WithEvents lblRVRright As System.Windows.Forms.Label
    Friend WithEvents lblRVRetiRight As System.Windows.Forms.Label
    Friend WithEvents lblRVRetiLeft As System.Windows.Forms.Label
    Friend WithEvents lblRVRLeft As System.Windows.Forms.Label
    Friend WithEvents lblRVRleftUnit As System.Windows.Forms.Label
    Friend WithEvents lblQFEetiLeft As System.Windows.Forms.Label
    Friend WithEvents lblQFEleftIn As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents lblQFEetiRight As System.Windows.Forms.Label
    Friend WithEvents lblQFErightIn As System.Windows.Forms.Label
    Friend WithEvents lblQFEright As System.Windows.Forms.Label
    Friend WithEvents lblPhenoms As System.Windows.Forms.Label
    Friend WithEvents lblRwyElevL As System.Windows.Forms.Label
    Friend WithEvents lblRwyElevR As System.Windows.Forms.Label
    Friend WithEvents lblEtiWX As System.Windows.Forms.Label
    Friend WithEvents lblRMK As System.Windows.Forms.Label
    Friend WithEvents lblEtiRMK As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents lblOther As System.Windows.Forms.Label
    Friend WithEvents lblEtiInfo As System.Windows.Forms.Label
    Friend WithEvents lblMetar As System.Windows.Forms.Label
    Friend WithEvents Ora As System.Windows.Forms.ColumnHeader
    Friend WithEvents Testo As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvwLines As System.Windows.Forms.ListView

End Class
