'*************************************************************************
'  各画面で共有する材料データ（配列は材料番号・区分番号とも 1 から）
'*************************************************************************
Public Module AnIsoTData
    ''' <summary>
    ''' Nmat is the first bound of every array; the second bound of the two-dimensional arrays is
    ''' the largest entry of NMdiv.
    ''' </summary>
    Public Nmat As Integer                  ' 材料数
    Public NMdiv() As Integer               ' 材料ごとの区分数
    Public Rou() As Single                  ' 密度
    Public Cspec(,) As Single               ' 比熱
    Public RlamdaX(,) As Single             ' λx
    Public RlamdaY(,) As Single             ' λy
    Public RlamdaZ(,) As Single             ' λz
    Public TempMat(,) As Single             ' 上限温度
    Public KdataChange As Integer           ' データ変更フラグ
End Module
