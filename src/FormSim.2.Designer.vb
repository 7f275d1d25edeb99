Partial Class FormSim
    Inherits System.Windows.Forms.Form

#Region "Windows フォーム デザイナで必要です。"

    Friend WithEvents Label3 As Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As Label
    Friend WithEvents CalcTgt As System.ComponentModel.BackgroundWorker
    Friend WithEvents CalcMissile As System.ComponentModel.BackgroundWorker
    Friend WithEvents DispWindow As System.Windows.Forms.PictureBox
    Friend WithEvents ContextMenuStrip1 As ContextMenuStrip
    Friend WithEvents RClickMenuPntStart As ToolStripMenuItem
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Panel3 As Panel
    Friend WithEvents Panel2 As Panel
    Friend WithEvents TrackBarNF1 As TrackBarNF
    Friend WithEvents CBoxMoveMode As ComboBox
    Friend WithEvents RButtonGaze7 As RadioButtonNF
    Friend WithEvents RButtonGaze6 As RadioButtonNF
    Friend WithEvents RButtonGaze5 As RadioButtonNF
    Friend WithEvents RButtonGaze4 As RadioButtonNF
    Friend WithEvents RButtonGaze3 As RadioButtonNF
    Friend WithEvents RButtonGaze2 As RadioButtonNF
    Friend WithEvents RButtonGaze1 As RadioButtonNF
    Friend WithEvents RButtonCam6 As RadioButtonNF
    Friend WithEvents RButtonCam5 As RadioButtonNF
    Friend WithEvents RButtonCam4 As RadioButtonNF
    Friend WithEvents Panel5 As Panel
    Friend WithEvents ComboBox2 As ComboBox
    Friend WithEvents Label17 As Label
    Friend WithEvents Label18 As Label
    Friend WithEvents Label19 As Label
    Friend WithEvents RButtonCam3 As RadioButtonNF
    Friend WithEvents RButtonCam2 As RadioButtonNF
    Friend WithEvents RButtonCam1 As RadioButtonNF
    Friend WithEvents CBoxMoveSpeed As ComboBox
    Friend WithEvents CBoxDRStd As ComboBox
    Friend WithEvents CHKBoxSymbolEng As CheckBoxNF
    Friend WithEvents CHKBoxSymbolBM As CheckBoxNF
    Friend WithEvents CHKBoxSymbolTgt As CheckBoxNF
    Friend WithEvents CHKBoxSymbolIM As CheckBoxNF
    Friend WithEvents CHKBoxSymbol As CheckBoxNF
    Friend WithEvents Label7 As Label
    Friend WithEvents CHKBoxRSphereE As CheckBoxNF
    Friend WithEvents CHKBoxRSphereS As CheckBoxNF
    Friend WithEvents CHKBoxRSphere As CheckBoxNF
    Friend WithEvents Label6 As Label
    Friend WithEvents CHKBoxAltEng As CheckBoxNF
    Friend WithEvents CHKBoxAltStartBM As CheckBoxNF
    Friend WithEvents CHKBoxAltRE As CheckBoxNF
    Friend WithEvents CHKBoxAltBM As CheckBoxNF
    Friend WithEvents CHKBoxAltIM As CheckBoxNF
    Friend WithEvents CHKBoxAlt As CheckBoxNF
    Friend WithEvents Label5 As Label
    Friend WithEvents CHKBoxRouteBM As CheckBoxNF
    Friend WithEvents CHKBoxRouteIM As CheckBoxNF
    Friend WithEvents CHKBoxRoute As CheckBoxNF
    Friend WithEvents Label11 As Label
    Friend WithEvents CHKBoxTrailBM As CheckBoxNF
    Friend WithEvents CHKBoxTrailIM As CheckBoxNF
    Friend WithEvents CHKBoxTrail As CheckBoxNF
    Friend WithEvents Label10 As Label
    Friend WithEvents CHKBoxMarkerRE As CheckBoxNF
    Friend WithEvents CHKBoxMarkerRS As CheckBoxNF
    Friend WithEvents CHKBoxMarkerR As CheckBoxNF
    Friend WithEvents Label9 As Label
    Friend WithEvents CHKBoxMarkerBM As CheckBoxNF
    Friend WithEvents CHKBoxMarkerIM As CheckBoxNF
    Friend WithEvents CHKBoxMarkerM As CheckBoxNF
    Friend WithEvents Label8 As Label
    Friend WithEvents CHKBoxDistanceRE As CheckBoxNF
    Friend WithEvents CHKBoxDistanceRS As CheckBoxNF
    Friend WithEvents CHKBoxDistanceBM As CheckBoxNF
    Friend WithEvents CHKBoxDistanceIM As CheckBoxNF
    Friend WithEvents CHKBoxDistanceEng As CheckBoxNF
#End Region

End Class
