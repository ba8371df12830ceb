''' <summary>
''' １行分のデータを扱う
''' </summary>
''' <remarks></remarks>
Friend Class PlanData

    ''' <summary>
    ''' Defaults to 0, which GetPlanString refuses, so a row needs Number set, directly or through
    ''' SetData, before it can be written out.
    ''' </summary>
    Private mNumber As Integer = 0 '行番号１～
    ''' <summary>
    ''' Fields 1 to 8 (Command through WAIT) form the first group, which GetPlanString always writes
    ''' and SetData always reads.
    ''' </summary>
    Private mCommand As String = "" '1
    ''' <summary>
    ''' The field position in the comma line is given by the trailing number: X is field 2, and
    ''' field 0 is the row number.
    ''' </summary>
    Private mX As String = "" '2
    Private mY As String = ""
    Private mZ As String = ""
    Private mR As String = ""
    Private mOUT As String = ""
    Private mSPEED As String = ""
    Private mWAIT As String = "" '8

    ''' <summary>
    ''' The second group, fields 9 to 13, is written only when columnGroups is above 1 and read only
    ''' from lines with at least 14 fields.
    ''' </summary>
    Private mX_2 As String = "" '9
    Private mY_2 As String = ""
    Private mZ_2 As String = ""
    Private mR_2 As String = ""
    Private mOUT_2 As String = "" '13

    ''' <summary>
    ''' The third group, fields 14 to 18, is written only when columnGroups is above 2 and read only
    ''' from lines with at least 19 fields.
    ''' </summary>
    Private mX_3 As String = "" '14
    Private mY_3 As String = ""
    Private mZ_3 As String = ""
    Private mR_3 As String = ""
    Private mOUT_3 As String = "" '18

    ''' <summary>
    ''' Set on each failure and not cleared by a later success, so it describes a call only when
    ''' read right after that call returned "" or False.
    ''' </summary>
    Private mLastError As String = ""

    '直前のエラーメッセージ
    Public ReadOnly Property LastError As String
        Get
            Return mLastError
        End Get
    End Property

    ''' <summary>
    ''' 行番号(No)
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Number As Integer
        Get
            Return Me.mNumber
        End Get
        Set(value As Integer)
            ' Any value is accepted here, including 0 and negatives; the check for 1 or more
            ' happens only in GetPlanString.
            Me.mNumber = value
        End Set
    End Property

    ''' <summary>
    ''' 動作命令 1
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Command As String
        Get
            Return Me.mCommand
        End Get
        Set(value As String)
            ' Values are stored and later appended as they are. A value containing a comma
            ' therefore becomes extra fields when SetData reads the line back, and every later
            ' field shifts.
            Me.mCommand = value
        End Set
    End Property

    ''' <summary>
    ''' x軸移動量(増/減分)のモータ位置(絶対値/相対値) 2
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property X As String
        Get
            Return Me.mX
        End Get
        Set(value As String)
            Me.mX = value
        End Set
    End Property

    ''' <summary>
    ''' y軸移動量(増/減分)のモータ位置(絶対値/相対値) 3
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Y As String
        Get
            Return Me.mY
        End Get
        Set(value As String)
            Me.mY = value
        End Set
    End Property

    ''' <summary>
    ''' z軸移動量(増/減分)のモータ位置(絶対値/相対値) 4
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Z As String
        Get
            Return Me.mZ
        End Get
        Set(value As String)
            Me.mZ = value
        End Set
    End Property

    ''' <summary>
    ''' 旋回軸移動量(増/減分)のモータ位置(絶対値/相対値) 5
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property R As String
        Get
            Return Me.mR
        End Get
        Set(value As String)
            Me.mR = value
        End Set
    End Property

    ''' <summary>
    ''' 外部出力 6
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property OUT As String
        Get
            Return Me.mOUT
        End Get
        Set(value As String)
            Me.mOUT = value
        End Set
    End Property

    ''' <summary>
    ''' 動作速度
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property SPEED As String
        Get
            Return Me.mSPEED
        End Get
        Set(value As String)
            Me.mSPEED = value
        End Set
    End Property

    ''' <summary>
    ''' 動作完了待ち時間
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property WAIT As String
        Get
            Return Me.mWAIT
        End Get
        Set(value As String)
            Me.mWAIT = value
        End Set
    End Property

    ''' <summary>
    ''' x軸移動量(増/減分)のモータ位置(絶対値/相対値) 9
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property SecondX As String
        Get
            Return Me.mX_2
        End Get
        Set(value As String)
            Me.mX_2 = value
        End Set
    End Property

    ''' <summary>
    ''' y軸移動量(増/減分)のモータ位置(絶対値/相対値) 10
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property SecondY As String
        Get
            Return Me.mY_2
        End Get
        Set(value As String)
            Me.mY_2 = value
        End Set
    End Property

    ''' <summary>
    ''' z軸移動量(増/減分)のモータ位置(絶対値/相対値) 11
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property SecondZ As String
        Get
            Return Me.mZ_2
        End Get
        Set(value As String)
            Me.mZ_2 = value
        End Set
    End Property

    ''' <summary>
    ''' 旋回軸移動量(増/減分)のモータ位置(絶対値/相対値) 12
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property SecondR As String
        Get
            Return Me.mR_2
        End Get
        Set(value As String)
            Me.mR_2 = value
        End Set
    End Property

    ''' <summary>
    ''' 外部出力 13
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property SecondOut As String
        Get
            Return Me.mOUT_2
        End Get
        Set(value As String)
            Me.mOUT_2 = value
        End Set
    End Property

    ''' <summary>
    ''' x軸移動量(増/減分)のモータ位置(絶対値/相対値)
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property ThirdX As String
        Get
            Return Me.mX_3
        End Get
        Set(value As String)
            Me.mX_3 = value
        End Set
    End Property

    ''' <summary>
    ''' y軸移動量(増/減分)のモータ位置(絶対値/相対値)
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property ThirdY As String
        Get
            Return Me.mY_3
        End Get
        Set(value As String)
            Me.mY_3 = value
        End Set
    End Property

    ''' <summary>
    ''' z軸移動量(増/減分)のモータ位置(絶対値/相対値)
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property ThirdZ As String
        Get
            Return Me.mZ_3
        End Get
        Set(value As String)
            Me.mZ_3 = value
        End Set
    End Property

    ''' <summary>
    ''' 旋回軸移動量(増/減分)のモータ位置(絶対値/相対値)
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property ThirdR As String
        Get
            Return Me.mR_3
        End Get
        Set(value As String)
            Me.mR_3 = value
        End Set
    End Property

    ''' <summary>
    ''' 外部出力
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property ThirdOut As String
        Get
            Return Me.mOUT_3
        End Get
        Set(value As String)
            Me.mOUT_3 = value
        End Set
    End Property


    ''' <summary>
    ''' 設定されているプログラムを文字列で取得します。
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetPlanString(columnGroups As Integer) As String
        Try
            ' The row number is the only field checked; empty field values are written as empty
            ' text between commas.
            If Me.mNumber < 1 Then
                mLastError = "[CPlanData_getPlanString] 行番号が0以下です。"
                Return ""
            End If

            ' Fields are joined with bare commas and no quoting, in the same order SetData reads
            ' them, so a line written here parses back into the same fields.
            Dim s As New System.Text.StringBuilder
            s.Append(CStr(Me.mNumber))
            s.Append(",")
            s.Append(Me.mCommand)
            s.Append(",")
            s.Append(Me.mX)
            s.Append(",")
            s.Append(Me.mY)
            s.Append(",")
            s.Append(Me.mZ)
            s.Append(",")
            s.Append(Me.mR)
            s.Append(",")
            s.Append(Me.mOUT)
            s.Append(",")
            s.Append(Me.mSPEED)
            s.Append(",")
            s.Append(Me.mWAIT)

            ' columnGroups counts field groups, not fields: 1 gives 9 fields, 2 gives 14, and 3 or more
            ' gives 19. For example, Number 3 and Command "A" with everything else empty and
            ' columnGroups 1 give "3,A,,,,,,,".
            If columnGroups > 1 Then
                '列数２から
                s.Append(",")
                s.Append(Me.mX_2)
                s.Append(",")
                s.Append(Me.mY_2)
                s.Append(",")
                s.Append(Me.mZ_2)
                s.Append(",")
                s.Append(Me.mR_2)
                s.Append(",")
                s.Append(Me.mOUT_2)

                ' Nested inside the group-two check, so the third group never appears without the
                ' second. A columnGroups of 0 or less still gives the nine first-group fields.
                If columnGroups > 2 Then
                    '列数３から
                    s.Append(",")
                    s.Append(Me.mX_3)
                    s.Append(",")
                    s.Append(Me.mY_3)
                    s.Append(",")
                    s.Append(Me.mZ_3)
                    s.Append(",")
                    s.Append(Me.mR_3)
                    s.Append(",")
                    s.Append(Me.mOUT_3)
                End If
            End If

            ' No trailing separator is added; PlanTranslator splits lines on CRLF, so joining rows
            ' is left to the caller.
            Return s.ToString

        Catch ex As Exception
            ' An empty string is the failure signal in both paths, and LastError tells which one
            ' occurred.
            mLastError = "[CPlanData_getPlanString] " & ex.Message
            Return ""
        End Try

    End Function

    ''' <summary>
    ''' データを設定します。
    ''' </summary>
    ''' <param name="raw">データ配列</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function SetData(raw As String) As Boolean
        Try
            ' Split yields one more element than there are commas. For example, "3,A,,,,,,," has
            ' eight commas and gives nine elements, the minimum accepted below.
            Dim vals() As String = raw.Split(","c)
            If vals.Length >= 9 Then 'データは８列からある
                ' CInt throws on non-numeric text such as "A". That happens before any field is
                ' assigned, so a failed parse leaves the object unchanged and is caught below.
                ' Numeric text with a fraction is rounded, as in "3.6" giving 4.
                mNumber = CInt(vals(0))

                '9列目未満は８列で固定
                mCommand = vals(1)
                ' Only the groups present in the line are overwritten. A 9-field line leaves the
                ' second and third groups holding whatever an earlier SetData on this object
                ' stored.
                mX = vals(2)
                mY = vals(3)
                mZ = vals(4)
                mR = vals(5)
                mOUT = vals(6)
                mSPEED = vals(7)
                mWAIT = vals(8)

                If vals.Length >= 14 Then '列数13まで,計5列
                    ' A line with 10 to 13 fields fills only the first group. Its extra fields are
                    ' ignored, just as fields from index 19 onward are ignored below.
                    mX_2 = vals(9) '9以降はNo行に関わる可能性あり
                    mY_2 = vals(10)
                    mZ_2 = vals(11)
                    mR_2 = vals(12)
                    mOUT_2 = vals(13)

                    If vals.Length >= 19 Then '列数18まで,計5列
                        mX_3 = vals(14)
                        mY_3 = vals(15)
                        mZ_3 = vals(16)
                        mR_3 = vals(17)
                        mOUT_3 = vals(18)
                    End If
                End If
                ' A number of 0 or below is accepted here and only rejected later by
                ' GetPlanString.
                Return True
            End If

            ' Lines with fewer than 9 fields (the number and 8 data fields), an empty line included,
            ' fail here, and the raw text is kept in LastError.
            mLastError = "[CPlanData_setData] 8列に満たないデータです。 " & raw
            Return False

        Catch ex As Exception
            mLastError = "[CPlanData_setData] " & ex.Message
            ' Reached mainly through CInt on the first field. Because the Catch comes before any
            ' assignment in that case, earlier values stay intact.
            Return False
        End Try
    End Function

End Class
