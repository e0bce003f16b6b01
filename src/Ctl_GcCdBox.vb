''' <summary>
''' コード入力ボックス。入力したコードをマスタで引き、略名を orgLabelRm に出す。
''' </summary>
Public Class Ctl_GcCdBox
    Inherits GrapeCity.Win.Editors.GcTextBox

    ''' <summary>引くマスタ。HinBnr1～6 は商品分類マスタの分類区分 1～6。</summary>
    Public Enum CdBoxMstType
        ''' <summary>
        ''' The HinBnr order matters. CdCheck takes BNR_KBN as the offset from HinBnr1 plus 1, so
        ''' HinBnr3 becomes 3.
        ''' </summary>
        Hin
        Souko
        Sirsk
        HinBnr1
        HinBnr2
        HinBnr3
        HinBnr4
        HinBnr5
        HinBnr6
    End Enum

    Public Sub New()
    End Sub

    Public Sub New(ByVal container As System.ComponentModel.IContainer)
        MyBase.New(container)
    End Sub

    Public Property orgTargetMaster As CdBoxMstType
    ''' <summary>略名を出すラベル。</summary>
    Public Property orgLabelRm As Label
    Public Property orgLabelNm1 As Label
    Public Property orgLabelNm2 As Label
    ''' <summary>True: マスタにないコードは消す。</summary>
    Public Property orgInvalidCdClear As Boolean
    ''' <summary>True: ボックスを離れたとき CdCheck する。</summary>
    Public Property orgNeedValidCheck As Boolean
    Public Property orgNeedKeyDownSansyo As Boolean
    Public Property orgNeedZaikoYou As Boolean
    Public Property orgSiyoFlg As FK02.FK02Siyokbn

    ''' <summary>
    ''' コードを会社 gstrKaiCd のマスタで引き、略名を orgLabelRm に出す。
    ''' 空欄・マスタにないコードでは略名を空にし、マスタにないコードは orgInvalidCdClear なら消す。
    ''' </summary>
    Public Sub CdCheck()
        ' The label is cleared first so that no stale name remains after an empty code, a missing
        ' code or a failed query. orgLabelRm must be set before this runs.
        orgLabelRm.Text = ""
        If Text = "" Then Return

        Dim sql As String
        ' The company and the code bind to @p0 and @p1 in the single-key queries.
        Dim values As Object() = {gstrKaiCd, Text}
        Select Case orgTargetMaster
            Case CdBoxMstType.Hin
                sql = "SELECT HIN_RM FROM M52_HIN WHERE KAISYA_CD = @p0 AND HIN_CD = @p1"
            Case CdBoxMstType.Souko
                sql = "SELECT SOUKO_RM FROM M50_SOUKO WHERE KAISYA_CD = @p0 AND SOUKO_CD = @p1"
            Case CdBoxMstType.Sirsk
                sql = "SELECT SIRSK_RM FROM M42_SIRSK WHERE KAISYA_CD = @p0 AND SIRSK_CD = @p1"
            ' All six classification values land here and share one query with an extra parameter.
            Case Else
                sql = "SELECT HIN_BNR_RM FROM M51_HIN_BNR WHERE KAISYA_CD = @p0 AND BNR_KBN = @p1 AND HIN_BNR_CD = @p2"
                ' Enum arithmetic: HinBnr4 (7) minus HinBnr1 (4) plus 1 gives classification 4.
                values = {gstrKaiCd, orgTargetMaster - CdBoxMstType.HinBnr1 + 1, Text}
        End Select

        Dim ds As New DataSet()
        Dim rows As Integer = gcnnMain.ExecuteAdapter(sql, ds, "MST", values)
        If rows > 0 Then
            orgLabelRm.Text = ds.Tables("MST").Rows(0)(0).ToString()
        ElseIf rows = 0 AndAlso orgInvalidCdClear Then
            Text = ""
        End If
    End Sub

    Protected Overrides Sub OnValidated(ByVal e As EventArgs)
        ' The lookup runs before the base call, so Validated handlers already see the new label
        ' and any cleared Text.
        If orgNeedValidCheck Then CdCheck()
        MyBase.OnValidated(e)
    End Sub

End Class
