' Windows form exposing public OK and Cancel buttons whose events handlers can bind.
Partial Public Class frmStage

    Inherits System.Windows.Forms.Form

#Region " Windows フォーム デザイナーで生成されたコード "

    ''' <summary>
    ''' WithEvents lets methods attach to these buttons through Handles clauses.
    ''' </summary>
    Public WithEvents ButtonCancel As System.Windows.Forms.Button
    Public WithEvents ButtonOK As System.Windows.Forms.Button
#End Region



End Class
