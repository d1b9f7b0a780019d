''' <summary>
''' Converts between dotted IPv4 addresses and a GUID-shaped hex string in both directions. Each
''' button handler reads its text box, cleans the text into the shared WorkString field and calls
''' the matching conversion routine, which writes its result into the opposite text box. The
''' IPv4-to-hex path encodes each octet as two hex digits and appends a fixed suffix. The reverse
''' path takes the first eight hex digits, splits them into four byte pairs and rebuilds the decimal
''' octets through a bit-string expansion. FillZeros supplies the left zero-padding for both
''' directions.
''' </summary>
Public Class Form1

    ''' <summary>
    ''' Holds the cleaned input text; each click handler sets it before calling its conversion
    ''' routine, which reads it but does not change it.
    ''' </summary>
    Dim WorkString As String

    ''' <summary>IPv4->TMG-IP変換ロジック</summary>
    Private Sub ToHexTrans()

        Dim	MyString() As Char			'IPv4を構成する文字(列）の配列: [n00][.][n01][.][n02][.]n[3]
        Dim	Add0, Add1, Add2, Add3 As Integer	'構成する数字1文字ずつを認識するための作業変数（数字列→数値）
        Dim	MyChar As Char				'MyString()の1文字をForEach文で取り込むための作業変数
        Dim	tmp As String				'10進数(0～255)を16進数１桁にするための作業変数
        Dim	S_Add0 As String			'結果（16進数8文字）を組み立てるための作業変数
        Dim	Flg As Integer				'１文字ずつ取り出す時の現在位置ポインタ（0:1桁目、1:2桁目、2:3桁目）

        Dim tmp10 As String
        ' Flg counts the dots seen so far, so digits after the third dot belong to the last octet.
        Flg = 0				      'Flgは0～2(1桁目～3桁目）の位置を示す
        Add0 = 0
        Add1 = 0
        Add2 = 0
        Add3 = 0

        MyString = WorkString.ToCharArray

        For Each MyChar In MyString

            ' Digits accumulate in tmp10 until a dot closes the field. The fourth field has no
            ' closing dot, so it is re-parsed after every digit, leaving Add3 at its final value.
            If MyChar <> "." Then
                tmp10 = tmp10 & MyChar
                If Flg = 3 Then
                    Add3 = CInt(tmp10)
                End If
            Else
                If Flg = 0 Then
                    Add0 = CInt(tmp10)
                    Flg = Flg + 1
                    tmp10 = Nothing

                ElseIf Flg = 1 Then
                    Add1 = CInt(tmp10)
                    Flg = Flg + 1
                    tmp10 = Nothing
                ElseIf Flg = 2 Then
                    Add2 = CInt(tmp10)
                    Flg = Flg + 1
                    tmp10 = Nothing

                End If
            End If
        Next

        tmp = Hex$(Add0)
        tmp = FillZeros(2, tmp)
        S_Add0 = S_Add0 & tmp
        tmp = Hex$(Add1)
        tmp = FillZeros(2, tmp)
        S_Add0 = S_Add0 & tmp
        tmp = Hex$(Add2)
        tmp = FillZeros(2, tmp)
        S_Add0 = S_Add0 & tmp
        tmp = Hex$(Add3)
        tmp = FillZeros(2, tmp)
        S_Add0 = S_Add0 & tmp
        TextBoxHex.Text = S_Add0 & "-FFFF-0000-0000-000000000000"


    End Sub

    ''' <summary>TMG-IP->IPv4変換ロジック</summary>
    Private Sub ToDecTrans()

        Dim	S_Add0(3), BinString(3) As String	'整形された8桁の16進数値の文字(列)
        Dim	Add0(3) As Integer				'4つ(0～3)の10進フィールドの数値
        Dim	BinSet(7) As Integer				'x000 0000 xxxx xxxx　ビット設定値（加算する２の幾乗数）

        Dim	TmpString As String			'作業変数
        Dim	MyChar As Char					'文字列の要素をForEach文で取り込むための作業変数
        Dim	Table(15) As String				'16進文字をビットパターン化するための区分テーブル
        Dim	i, j, BinPoint As Integer			'レコード項目の位置を指して使われるカウンター

        ' BinSet(k) holds 2^k, the weight of a bit k places from the right of a field.
        BinSet(7) = &H80			'&H80->128
        BinSet(0) = &H1			'&H1 ->1
        BinSet(6) = &H40			'&H40->64
        BinSet(1) = &H2			'&H2 ->2
        BinSet(5) = &H20			'&H20->32
        BinSet(2) = &H4			'&H4 ->4
        BinSet(4) = &H10			'&H10->16
        BinSet(3) = &H8			'&H8 ->8

        ' Table(n) is the 4-bit binary text of n, so each hex digit maps to its nibble.
        Table(0) = "0000"				'区分テーブルの設定
        Table(4) = "0100"
        Table(8) = "1000"
        Table(12) = "1100"
        Table(1) = "0001"
        Table(5) = "0101"
        Table(9) = "1001"
        Table(13) = "1101"
        Table(2) = "0010"
        Table(6) = "0110"
        Table(10) = "1010"
        Table(14) = "1110"
        Table(3) = "0011"
        Table(7) = "0111"
        Table(11) = "1011"
        Table(15) = "1111"

        '変換フィールドの初期設定
        i = 0
        While i < 4
            S_Add0(i) = "00"
            BinString(i) = ""
            i = i + 1
        End While
        i = 0

        ' Left-padding to 8 characters lets the four pairs be cut at fixed positions even when the
        ' input is shorter.
        TmpString = FillZeros(8, WorkString)

        ' S_Add0(0) takes the last pair and S_Add0(3) the first; for "C0A8010A" that gives 0A, 01,
        ' A8 and C0.
        S_Add0(0) = Microsoft.VisualBasic.Right(TmpString, 2)

        S_Add0(1) = Microsoft.VisualBasic.Left(Microsoft.VisualBasic.Right(TmpString, 4), 2)
        S_Add0(2) = Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Left(TmpString, 4), 2)

        S_Add0(3) = Microsoft.VisualBasic.Left(TmpString, 2)

        While i < 4						'16進数をビットパターンに
            ' Characters outside 0-9 and A-F match no Case and add no bits, which shortens that
            ' field's bit string.
            For Each MyChar In S_Add0(i)
                Select Case MyChar
                    Case "0"
                        BinString(i) = BinString(i) + Table(0)
                    Case "1"
                        BinString(i) = BinString(i) + Table(1)
                    Case "2"
                        BinString(i) = BinString(i) + Table(2)
                    Case "3"
                        BinString(i) = BinString(i) + Table(3)
                    Case "4"
                        BinString(i) = BinString(i) + Table(4)
                    Case "5"
                        BinString(i) = BinString(i) + Table(5)
                    Case "6"
                        BinString(i) = BinString(i) + Table(6)
                    Case "7"
                        BinString(i) = BinString(i) + Table(7)
                    Case "8"
                        BinString(i) = BinString(i) + Table(8)
                    Case "9"
                        BinString(i) = BinString(i) + Table(9)
                    Case "A", "a"
                        BinString(i) = BinString(i) + Table(10)
                    Case "B", "b"
                        BinString(i) = BinString(i) + Table(11)
                    Case "C", "c"
                        BinString(i) = BinString(i) + Table(12)
                    Case "D", "d"
                        BinString(i) = BinString(i) + Table(13)
                    Case "E", "e"
                        BinString(i) = BinString(i) + Table(14)
                    Case "F", "f"
                        BinString(i) = BinString(i) + Table(15)
                End Select
            Next

            i = i + 1
        End While

        i = 0			'ビットパターンを10進数に
        ' BinPoint starts at the field's highest bit position and counts down, so "11000000" from
        ' C0 adds 128+64=192.
        BinPoint = Len(BinString(0)) - 1
        j = 0
        While i < 4
            For Each MyChar In BinString(i)
                If MyChar = "1" Then
                    Add0(i) = Add0(i) + BinSet(BinPoint)
                End If
                BinPoint = BinPoint - 1
            Next
            i = i + 1
            ' The guard keeps the code from reading BinString(4), which lies beyond the array.
            If i < 4 Then BinPoint = Len(BinString(i)) - 1
        End While

        ' Fields are printed in reverse index order, so the first hex pair becomes the first
        ' octet, restoring 192.168.1.10.
        TextBoxDec.Text = Add0(3).ToString & "." & Add0(2).ToString & "." & Add0(1).ToString & "." & Add0(0).ToString
    End Sub

    ''' <summary>
    ''' Left-pads SourceStr with '0' up to FieldLength, e.g. FillZeros(2, "A") gives "0A". The
    ''' 15-zero pool limits how much padding can be added.
    ''' </summary>
    Private Function FillZeros(ByVal FieldLength As Integer, _
							   ByVal SourceStr As String) As String

        Dim	StrDefault As String
        StrDefault = "000000000000000"		'不足時の補充用

        ' VB compares a String to Nothing as the empty string, so "" also takes the Else branch
        ' and yields FieldLength zeros.
        If SourceStr <> Nothing Then
            Dim	SourceLength, AddingLength As Integer
            SourceLength = SourceStr.Length
            '不足している桁数
            AddingLength = FieldLength - SourceLength
            '必要桁数が確保される
            FillZeros = Microsoft.VisualBasic.Right(StrDefault, AddingLength) & SourceStr
        Else
            '該当文字が何もない時のケア
            FillZeros = Microsoft.VisualBasic.Right(StrDefault, FieldLength)
        End If
    End Function

    Private Sub ButtonToHex_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonToHex.Click
        WorkString = TextBoxDec.Text

        '■文字列の処理
        Dim sb As New System.Text.StringBuilder()
        Dim inString() As Char
        'System.String の stringを変数inStringに変換する
        inString = WorkString.ToCharArray
        Dim c As Char
        '変数inStringからデータを順番に取り出す
        For Each c In inString
            '英字でなかったら結果に加える
            If Not System.Char.IsLetter(c) Then
                sb.Append(c)
            End If
        Next
        WorkString = sb.ToString()
        Trim(WorkString)
        ToHexTrans()
    End Sub

    Private Sub ButtonToDec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonToDec.Click
        WorkString = Trim(TextBoxHex.Text)
        ' Trimming the outer dashes and cutting to 8 characters keeps only the leading hex group
        ' of input like C0A8010A-FFFF-....
        WorkString = WorkString.Trim("-"c)
        If Len(WorkString) > 8 Then
            WorkString = Microsoft.VisualBasic.Left(WorkString, 8)
        End If
        ToDecTrans()
    End Sub

End Class
