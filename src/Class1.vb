''' <summary>
''' Declares the data model and fixed limits for a retention-pond storage calculation. 計算条件 gathers
''' the inputs: rainfall formula, rainfall timing, catchment areas, orifices, spillway, pond shape
''' and allowed discharge. 計算結果形 gathers the per-step inflow, discharge characteristics, pond
''' capacity, storage and peak indexes. Both nest the smaller structures below, several as arrays
''' declared without bounds, so those arrays are Nothing until sized with ReDim. The constants
''' supply Min, Max, default and step values for the inputs and integer codes for selectable
''' options. Class1 holds no methods, so any checking against these limits is left to the code that
''' uses it.
''' </summary>
Public Class Class1

    '********************************************
    ' 基本構造体
    '********************************************
    ' 計算条件構造体
    Public Structure 計算条件
        Dim 調整池名 As String
        Dim 降雨強度式 As 降雨強度式
        Dim 降雨条件 As 降雨条件
        ''' <summary>
        ''' 計算条件 is a Structure, but its arrays are reference types. Assigning one 計算条件 to another
        ''' therefore copies only the array references, so both copies share the same 集水面積, オリフィス
        ''' and 池形状 elements.
        ''' </summary>
        Dim 集水面積() As 集水面積
        Dim UperOriflg As Boolean
        Dim オリフィス() As オリフィス形
        Dim 洪水吐 As 洪水吐
        Dim 池形状() As 池形状
        Dim 許容放流 As Single
    End Structure

    ' 計算結果構造体
    Public Structure 計算結果形
        Dim 流入量() As 流入量形
        Dim 池容量 As 池容量
        Dim 放流特性() As 放流特性
        Dim 貯留量() As 貯留量
        ''' <summary>
        ''' The two Short indexes reach at most 32767. The longest run the limits allow, 72 hours at
        ''' a 1-minute interval, is 4320 steps, so any step index fits.
        ''' </summary>
        Dim MaxIdx As MaxIdx
    End Structure

    Public Structure 加重平均流出係数形
        Dim ΣA As Double
        Dim ΣAf As Double
        Dim AVG As Double
    End Structure

    '********************************************
    ' サブ構造体
    '********************************************
    ' 降雨強度構造体
    Public Structure 降雨強度式
        Dim 種類 As Short
        Dim A As Single
        Dim B As Single
        Dim n1 As Single
        Dim n2 As Single
        Dim n形式 As Boolean
        Dim 短時間降雨 As Boolean
        Dim 長時間降雨 As Boolean
        Dim 補正 As Single
    End Structure

    ' 降雨条件構造体
    Public Structure 降雨条件
        Dim 降雨継続時間 As Short
        Dim 計算時間間隔 As Short
        Dim 計算打切時間 As Short
        Dim 前方集中型 As Boolean
        Dim 中央集中型 As Boolean
        Dim 後方集中型 As Boolean
    End Structure

    ' 集水面積形
    Public Structure 集水面積
        Dim idx As Short
        Dim A As Double
        Dim F As Double
    End Structure

    ' オリフィス構造体
    Public Structure オリフィス形
        Dim Type As Short
        Dim HL As Single
        Dim BL As Single
        Dim DL As Single
        Dim φ As Single
        Dim C1 As Single
        Dim C2 As Single
    End Structure

    ' 流入量形 
    Public Structure 流入量形
        Dim RTime As Short
        Dim RHour As Short
        Dim RMine As Short
        Dim Ri As Single
        Dim R As Single
        Dim Qo As Single
    End Structure

    ' 放流特性
    Public Structure 放流特性
        Dim H As Single
        Dim BotmOrQo As Single
        Dim TopOrQo As Single
        Dim KoQo As Single
        Dim Qo As Single
        Dim F As Double
        Dim Vol As Double
    End Structure

    ' 池容量構造体
    Public Structure 池容量
        Dim 容量() As 容量形
        Dim icnt As Short
        Dim ΣVol As Double
    End Structure

    ' 池形状形
    Public Structure 池形状
        Dim idx As Short
        Dim H As Single
        Dim A As Double
    End Structure

    ' 洪水吐形
    Public Structure 洪水吐
        Dim HWL As Single
        Dim B As Single
        Dim C3 As Single
    End Structure

    ' 容量形
    Public Structure 容量形
        Dim idx As Short
        Dim BotmH As Single
        Dim TopH As Single
        Dim H As Single
        Dim BotmA As Double
        Dim TopA As Double
        Dim Vol As Double
    End Structure

    ' 貯留量形
    Public Structure 貯留量
        Dim RTime As Short
        Dim RHour As Short
        Dim RMine As Short
        Dim QIn As Single
        Dim BotmOrQo As Single
        Dim TopOrQo As Single
        Dim KoQo As Single
        Dim Qo As Single
        Dim H As Double
        Dim F As Double
        Dim Vol As Double
    End Structure

    Public Structure MaxIdx
        Dim QinMaxidx As Short
        Dim QoutMaxidx As Short
    End Structure


    ''' <summary>
    ''' Follows the FileDialog filter form of description, a vertical bar, then pattern, so dialogs
    ''' list only .cho files.
    ''' </summary>
    Public Const 拡張子 As String = "ファイル形式(*.cho)|*.cho"

    Public Const Keyfile As String = "Toroku.ric"
    Public Const OkKey1 As String = "<OK_KEY_1>"
    Public Const OkKey2 As String = "<OK_KEY_2>"
    Public Const SoftName As String = " 調整池貯留解析"
    Public Const Version As String = "Ｖｅｒ．改Sixth"
    Public Const Designer As String = "作成者"
    ''' <summary>
    ''' Every constant here is implicitly shared, but this is an instance field. Each Class1
    ''' instance therefore starts with its own False value.
    ''' </summary>
    Public 印刷済Creaflg As Boolean = False

    '降雨強度補正
    Public Const 降雨強度補正Max As Single = 2.0
    ''' <summary>
    ''' With 降雨強度補正増減値 at 0.01, the range 0.1 to 2.0 holds (2.0 - 0.1) / 0.01 + 1 = 191 settable
    ''' values.
    ''' </summary>
    Public Const 降雨強度補正Min As Single = 0.1
    '降雨継続時間
    Public Const 降雨継続時間Max As Integer = 48   '時間
    Public Const 降雨継続時間Min As Integer = 1    '時間
    Public Const 降雨継続時間Def As Integer = 24   '時間
    '計算時間間隔 
    Public Const 計算時間間隔Max As Integer = 60  '分
    Public Const 計算時間間隔Min As Integer = 1   '分
    ''' <summary>
    ''' The interval limits are in minutes while the duration and cutoff limits are in hours, so
    ''' convert before combining them. The defaults give 24 × 60 / 10 = 144 intervals.
    ''' </summary>
    Public Const 計算時間間隔初期値 As Integer = 10  '分
    '計算打切時間 
    Public Const 計算打切時間Max As Integer = 72   '時間
    Public Const 計算打切時間Min As Integer = 1    '時間
    Public Const 計算打切時間Def As Integer = 24  '時間
    '集水面積(ha)
    Public Const 集水面積Max As Integer = 100
    '流量係数 
    Public Const 流量係数C1Max As Single = 0.95    'C1
    Public Const 流量係数C1min As Single = 0.6    'C1
    Public Const 流量係数C2Max As Single = 2.5   'C2
    Public Const 流量係数C2min As Single = 1.7   'C2
    Public Const 流量係数C3Max As Single = 2.5     'C3   
    Public Const 流量係数C3min As Single = 1.7     'C3   
    '池形状有効段数
    Public Const 池形状数Max As Integer = 100
    '有効貯留段数
    Public Const 貯留段数Max As Integer = 50
    '最大貯水位高
    Public Const 貯水位高Max As Integer = 30
    '水位上昇ピッチ(cm)
    Public Const 水位上昇Max As Single = 10.0
    ''' <summary>
    ''' With 水位上昇ピッチ増減値 at 0.1, the 1 to 10 cm range holds 91 settable pitches.
    ''' </summary>
    Public Const 水位上昇Min As Single = 1.0
    '許容誤差
    Public Const 許容誤差Max As Single = 10.0
    Public Const 許容誤差Min As Single = 0.1   '許容誤差

    ''' <summary>
    ''' Five distinct codes, 0 to 4, rise from Zer to Ovr. Keep each value unique so a stored code
    ''' maps back to one range.
    ''' </summary>
    Public Const 水位範囲Zer As Integer = 0
    Public Const 水位範囲Min As Integer = 1
    Public Const 水位範囲Mid As Integer = 2
    Public Const 水位範囲Max As Integer = 3
    Public Const 水位範囲Ovr As Integer = 4


    Public Const 降雨強度補正増減値 As Single = 0.01
    Public Const 流量係数増減値 As Single = 0.01
    Public Const 水位上昇ピッチ増減値 As Single = 0.1
    Public Const 許容誤差増減値 As Single = 0.1

    ''' <summary>
    ''' Gravitational acceleration in m/s², held as Single like most of the physical fields above.
    ''' </summary>
    Public Const 重力加速度 As Single = 9.8

    Public Const オリフィス数 As Integer = 2
    ''' <summary>
    ''' Two distinct codes, 0 and 1, one per orifice shape. They are Integer, so comparing them with
    ''' a Short field widens the Short.
    ''' </summary>
    Public Const 矩形オリフィス As Integer = 0
    Public Const 円形オリフィス As Integer = 1

    '洪水吐公式
    Public Const 君島式 As Integer = 0
    Public Const タルボット式 As Integer = 1
    Public Const シャーマン式 As Integer = 2
    Public Const 久野石黒式 As Integer = 3
End Class
