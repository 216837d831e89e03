'自社部品：画面上部のヘッドパネル（プログラム・会社・端末・担当者・日付を表示）
Namespace Global.cntHaedPanel
    ''' <summary>
    ''' The constructor builds the title and info labels. Callers set the public strings and then
    ''' call mcntHP_Disp, because changing a field alone does not update the labels.
    ''' </summary>
    Public Class cntHeadPanel
        Inherits UserControl

        Public mstrPGMID As String = ""
        Public mstrTitle As String = ""
        Public mstrVER As String = ""
        Public mstr名称 As String = ""
        Public mstr端末名称 As String = ""
        Public mstr担当者 As String = ""

        Private lblTitle As New Label
        Private lblInfo As New Label

        Public Sub New()
            BackColor = Color.Navy
            ' Labels use fixed pixel bounds and no anchoring, so they do not move when the panel
            ' is resized.
            lblTitle.SetBounds(8, 12, 900, 36)
            lblTitle.Font = New Font("MS UI Gothic", 18.0!, FontStyle.Bold)
            lblTitle.ForeColor = Color.White
            lblInfo.SetBounds(200, 64, 800, 24)
            lblInfo.Font = New Font("MS UI Gothic", 12.0!)
            lblInfo.ForeColor = Color.White
            Controls.Add(lblTitle)
            Controls.Add(lblInfo)
        End Sub

        '設定された内容を表示
        Public Sub mcntHP_Disp()
            lblTitle.Text = mstrTitle & "  " & mstrVER
            ' The date comes from the PC clock via Now, not from the database date in mclsCommDB.
            lblInfo.Text = mstrPGMID & "   " & mstr名称 & "   端末:" & mstr端末名称 & "   担当者:" & mstr担当者 & "   " & Now.ToString("yyyy/MM/dd")
        End Sub
    End Class
End Namespace
