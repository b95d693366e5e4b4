''' <summary>
''' Saves and loads a 計算条件 record as a binary file with a fixed field order: name, rainfall formula,
''' rain conditions, allowed discharge, 100 catchment rows, the upper-orifice flag, two orifices,
''' the spillway, then 100 pond-shape rows. The file has no header or lengths, so BinaryRead must
''' read the fields in exactly the order and widths that BinaryWrite writes them. Both functions
''' show any exception's message and return False instead of throwing.
''' </summary>
Module Module1

    ''' <summary>
    ''' Fills the caller's 計算条件 in place and returns True only if every field was read; its arrays
    ''' must already hold at least 100 catchment and pond entries and 2 orifices.
    ''' </summary>
    Public Function BinaryRead(ByRef 計算条件 As Class1.計算条件, ByVal fileName As String) As Boolean
        'ファイルの読み込みを行う。
        Dim ret As Boolean = True
        Dim fs As System.IO.FileStream = Nothing
        Try
            'ファイルを開く
            fs = New System.IO.FileStream(fileName, System.IO.FileMode.Open)
            Dim r As New System.IO.BinaryReader(fs)

            '調整池名
            計算条件.調整池名 = r.ReadString()

            '降雨強度
            計算条件.降雨強度式.種類 = r.ReadInt16()
            計算条件.降雨強度式.A = r.ReadSingle()
            計算条件.降雨強度式.B = r.ReadSingle()
            計算条件.降雨強度式.n1 = r.ReadSingle()
            計算条件.降雨強度式.n2 = r.ReadSingle()
            計算条件.降雨強度式.n形式 = r.ReadBoolean()
            計算条件.降雨強度式.短時間降雨 = r.ReadBoolean()
            計算条件.降雨強度式.長時間降雨 = r.ReadBoolean()
            計算条件.降雨強度式.補正 = r.ReadSingle()

            '降雨条件 

            計算条件.降雨条件.降雨継続時間 = r.ReadInt16()
            計算条件.降雨条件.計算時間間隔 = r.ReadInt16()
            計算条件.降雨条件.計算打切時間 = r.ReadInt16()
            計算条件.降雨条件.前方集中型 = r.ReadBoolean()
            計算条件.降雨条件.中央集中型 = r.ReadBoolean()
            計算条件.降雨条件.後方集中型 = r.ReadBoolean()

            計算条件.許容放流 = r.ReadSingle()

            '集水面積 
            Dim i As Int32
            ' Each catchment row is an Int16 and two Doubles, 18 bytes, so this block is 1800
            ' bytes.
            For i = 0 To 99
                計算条件.集水面積(i).idx = r.ReadInt16()
                計算条件.集水面積(i).A = r.ReadDouble()
                計算条件.集水面積(i).F = r.ReadDouble()
            Next

            'オリフィス
            計算条件.UperOriflg = r.ReadBoolean()

            ' Each orifice is an Int16 plus six Singles, 26 bytes.
            For i = 0 To 1
                計算条件.オリフィス(i).Type = r.ReadInt16()
                計算条件.オリフィス(i).HL = r.ReadSingle()
                計算条件.オリフィス(i).BL = r.ReadSingle()
                計算条件.オリフィス(i).DL = r.ReadSingle()
                計算条件.オリフィス(i).φ = r.ReadSingle()
                計算条件.オリフィス(i).C1 = r.ReadSingle()
                計算条件.オリフィス(i).C2 = r.ReadSingle()

            Next

            '洪水吐
            計算条件.洪水吐.HWL = r.ReadSingle()
            計算条件.洪水吐.B = r.ReadSingle()
            計算条件.洪水吐.C3 = r.ReadSingle()

            '池形状 
            For i = 0 To 99
                計算条件.池形状(i).idx = r.ReadInt16()
                計算条件.池形状(i).H = r.ReadSingle()
                計算条件.池形状(i).A = r.ReadDouble()
            Next

            'ファイルを閉じる
            fs.Close()
            ' Closing the reader also closes fs, and closing a stream that is already closed does
            ' nothing, so this order does not throw.
            r.Close()
            fs.Dispose()
            r.Dispose()

        Catch ex As Exception
            ' A missing or short file lands here: the file is let go, the message is shown and
            ' False returned, with 計算条件 possibly partly filled.
            If fs IsNot Nothing Then fs.Close()
            Beep()
            MessageBox.Show(ex.Message)
            ret = False
        End Try
        Return ret
    End Function


    ''' <summary>
    ''' 別名flg picks the file mode: True uses CreateNew, which throws if fileName exists, so the
    ''' caller gets a message and False instead of an overwrite; False uses Create, which truncates
    ''' an existing file.
    ''' </summary>
    Public Function BinaryWrite(ByRef 計算条件 As Class1.計算条件, ByVal fileName As String, ByVal 別名flg As Boolean) As Boolean
        'ファイルの書き込みを行う。
        Dim ret As Boolean = True
        Try
            Dim fs As System.IO.FileStream
            If 別名flg = True Then
                fs = New System.IO.FileStream(fileName, System.IO.FileMode.CreateNew)
            Else
                fs = New System.IO.FileStream(fileName, System.IO.FileMode.Create)
            End If

            'ファイルを開く
            Dim w As New System.IO.BinaryWriter(fs)

            '調整池名
            w.Write(計算条件.調整池名)

            '降雨強度
            w.Write(計算条件.降雨強度式.種類)
            ' Each Write overload is chosen by the field's declared type, so changing a field's
            ' type changes its width on disk and breaks reading files saved earlier.
            w.Write(計算条件.降雨強度式.A)
            w.Write(計算条件.降雨強度式.B)
            w.Write(計算条件.降雨強度式.n1)
            w.Write(計算条件.降雨強度式.n2)
            w.Write(計算条件.降雨強度式.n形式)
            w.Write(計算条件.降雨強度式.短時間降雨)
            w.Write(計算条件.降雨強度式.長時間降雨)
            w.Write(計算条件.降雨強度式.補正)

            '降雨条件 

            w.Write(計算条件.降雨条件.降雨継続時間)
            w.Write(計算条件.降雨条件.計算時間間隔)
            w.Write(計算条件.降雨条件.計算打切時間)
            w.Write(計算条件.降雨条件.前方集中型)
            w.Write(計算条件.降雨条件.中央集中型)
            w.Write(計算条件.降雨条件.後方集中型)

            w.Write(計算条件.許容放流)

            '集水面積 
            Dim i As Int32
            For i = 0 To 99
                w.Write(計算条件.集水面積(i).idx)
                w.Write(計算条件.集水面積(i).A)
                w.Write(計算条件.集水面積(i).F)
            Next

            'オリフィス
            w.Write(計算条件.UperOriflg)
            For i = 0 To 1
                w.Write(計算条件.オリフィス(i).Type)
                w.Write(計算条件.オリフィス(i).HL)
                w.Write(計算条件.オリフィス(i).BL)
                w.Write(計算条件.オリフィス(i).DL)
                w.Write(計算条件.オリフィス(i).φ)
                w.Write(計算条件.オリフィス(i).C1)
                w.Write(計算条件.オリフィス(i).C2)
            Next

            '洪水吐
            w.Write(計算条件.洪水吐.HWL)
            w.Write(計算条件.洪水吐.B)
            w.Write(計算条件.洪水吐.C3)


            '池形状 
            For i = 0 To 99
                ' Each pond-shape row must match the read side's Int16, Single and Double, 14
                ' bytes per row and 1400 bytes for the block.
                w.Write(計算条件.池形状(i).idx)
                w.Write(計算条件.池形状(i).H)
                w.Write(計算条件.池形状(i).A)
            Next
            'ファイルを閉じる
            fs.Close()
            w.Close()
            fs.Dispose()
            w.Dispose()

        Catch ex As Exception
            Beep()
            MessageBox.Show(ex.Message)
            ret = False
        End Try

        Return ret
    End Function

End Module
