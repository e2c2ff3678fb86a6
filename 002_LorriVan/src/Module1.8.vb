' Declares the shared data shapes for scheduling: begin and end action codes, structures for dated
' schedule entries, recurring tasks and intervals, and bit flags laid out like those of the
' Windows execution-state and PlaySound calls. _ScdStrct values order themselves by start time,
' then end time, so a list of them can be sorted with a plain Sort. JPReverseConv gets the
' phonetic reading of Japanese text from the MSIME.Japan COM object. It returns an empty string
' whenever that object cannot be created or fails.
Option Strict Off
Option Explicit On
Imports System.Runtime.InteropServices

Partial Public Module Module1

    '-----------------------------------------
    '■スリープ抑止状態フラグ
    '-----------------------------------------

    <Flags>
    Public Enum EXECUTION_STATE As UInteger
        ES_SYSTEM_REQUIRED = &H1UI
        ES_DISPLAY_REQUIRED = &H2UI
        ES_AWAYMODE_REQUIRED = &H40UI
        ''' <summary>
        ''' ES_CONTINUOUS is the top bit, which is why the enum is UInteger. It is Or-ed with the
        ''' other flags so the requested state persists instead of lasting for one call.
        ''' </summary>
        ES_CONTINUOUS = &H80000000UI
    End Enum

    '-----------------------------------------
    '■稼働率取得処理関連
    '-----------------------------------------

    Public Structure LARGE_INTEGER
        ''' <summary>
        ''' The low half comes first, so the two Integers lie in memory like one 64-bit value on
        ''' little-endian Windows.
        ''' </summary>
        Dim lowpart As Integer
        Dim highpart As Integer
    End Structure

    '-----------------------------------------
    '■WAVE形式再生関連
    '-----------------------------------------

    Public Enum PlaySoundFlags As Integer
        SND_SYNC = &H0
        SND_ASYNC = &H1
        SND_NODEFAULT = &H2
        SND_MEMORY = &H4
        SND_LOOP = &H8
        SND_NOSTOP = &H10
        SND_NOWAIT = &H2000
        SND_ALIAS = &H10000
        ''' <summary>
        ''' SND_ALIAS_ID already contains the SND_ALIAS bit (&amp;H10000 Or &amp;H100000).
        ''' </summary>
        SND_ALIAS_ID = &H110000
        SND_FILENAME = &H20000
        ''' <summary>
        ''' SND_RESOURCE already contains the SND_MEMORY bit (&amp;H40000 Or &amp;H4).
        ''' </summary>
        SND_RESOURCE = &H40004
        SND_PURGE = &H40
        SND_APPLICATION = &H80
    End Enum

    '-----------------------------------------
    '■開始・終了時の実行項目
    '-----------------------------------------

    Public Enum _BeginAction As Integer
        何もしない = 0
        MP3再生 = 1
        ファイル実行 = 2
        メッセージ = 3
        シャットダウン = 4
        再起動 = 5
        予告 = 6
        スリープ = 7
        スリープ_復帰 = 8
        アラーム = 9
    End Enum

    ''' <summary>
    ''' The values match _BeginAction number for number, but 6 is left out, so an end action has no
    ''' notice entry.
    ''' </summary>
    Public Enum _EndAction As Integer
        何もしない = 0
        MP3再生 = 1
        ファイル実行 = 2
        メッセージ = 3
        シャットダウン = 4
        再起動 = 5
        スリープ = 7
        スリープ_復帰 = 8
        アラーム = 9
    End Enum

    '-----------------------------------------
    '■デリゲート定義
    '-----------------------------------------

    Public Delegate Sub _Delegate()
    Public Delegate Function _DlgFuncInt() As Integer
    Public Delegate Sub _DlgIntInt(ByVal _X As Integer, ByVal _Y As Integer)
    Public Delegate Sub _DlgStr(ByVal _T As String)

    '-----------------------------------------
    '■タスク予約状態把握用構造体
    '-----------------------------------------

    '常駐起動項目定義ファイルの構造定義

    Partial Public Structure _ScdStrct
        Implements IComparable

        ''' <summary>
        ''' The Dummy argument is never read. It exists only so this constructor can set defaults:
        ''' _ID -1, both dates at today's midnight, and _ItemNo 1.
        ''' </summary>
        Public Sub New(ByVal Dummy As String)

            _ID = -1                             '初期値
            _DtTm1 = Today                      '初期値
            _DtTm2 = Today                      '初期値
            _ItemNo = 1                         'AutoInc
            _BeginAct = _BeginAction.何もしない  '初期値
            _BeginActData = ""                  '初期値
            _BeginNotice = 0                    '初期値
            _EndAct = _EndAction.何もしない      '初期値
            _EndActData = ""                    '初期値
            _Comment = ""                       '初期値
        End Sub

        ''' <summary>
        ''' Overwrites all ten fields. pBeginMod is stored as _BeginNotice.
        ''' </summary>
        Public Sub _Set(ByVal pID As Integer, ByVal pDtTm1 As Date, ByVal pDtTm2 As Date, ByVal pItemNo As Integer, ByVal pBeginAct As _BeginAction, ByVal pBeginActData As String, ByVal pBeginMod As Integer, ByVal pEndAct As _EndAction, ByVal pEndActData As String, ByVal pComment As String)

            _ID = pID
            _DtTm1 = pDtTm1
            _DtTm2 = pDtTm2
            _ItemNo = pItemNo
            _BeginAct = pBeginAct
            _BeginActData = pBeginActData
            _BeginNotice = pBeginMod
            _EndAct = pEndAct
            _EndActData = pEndActData
            _Comment = pComment

        End Sub

        ''' <summary>
        ''' IComparableインターフェイスの実装
        ''' </summary>
        ''' <param name="_obj">比較するオブジェクト</param>
        ''' <returns>比較結果（比較できない場合は0）</returns>
        ''' <remarks></remarks>
        Public Function CompareTo(ByVal _obj As Object) As Integer Implements IComparable.CompareTo

            Dim retVal, retConv As Integer
            Try
                ' An argument of any other type makes DirectCast throw, and the Catch then reports
                ' the two values as equal (0).
                Dim pObj As _ScdStrct = DirectCast(_obj, _ScdStrct)
                '日時の比較
                retVal = Me._DtTm1.CompareTo(pObj._DtTm1)
                ' The end time breaks ties only. For example, two entries both starting at 9:00
                ' and ending at 10:00 and 11:00 sort with the 10:00 one first. Any other fields
                ' are ignored, so entries with identical times compare as 0.
                If retVal = 0 Then
                    retVal = Me._DtTm2.CompareTo(pObj._DtTm2)
                End If
                retConv = retVal
            Catch ex As Exception
                retConv = 0
            End Try

            Return retConv
        End Function
    End Structure


    '-----------------------------------------
    '■EXCEL用メモデータ読込用構造体（新設）
    '-----------------------------------------

    Public Structure _MemoStrct
        Dim _RqsDt As Date              '登録希望日時
        Dim _MemoID As Integer          'データテーブル固定値
        Dim _StartDt As Date            '稼働開始適用日
        Dim _EndDt As Date              '稼働停止予定
        Dim _MemoNo As Integer          'メモ区分ID
        Dim _Memo As String             'メモ
        Dim _MemoData As String         'データ
    End Structure

    '-----------------------------------------
    '■日程データ処理各項目構造体
    '-----------------------------------------

    '日程ファイル最終状態保持用(Clock独自項目含)

    Public Structure _ScdSet         '構造記述
        Dim _ST As Integer          '元実施日時
        Dim _STOrg As Integer       '実際の実施日時
        Dim _NoticeTime As Integer  'タスクを開始する時間
        Dim _Item As Integer        '内容区分
        Dim _Act As Integer         '実行の有無及び種類
        Dim _ActDataDisp As String    '上記実行データ（Disp：表示用）
        Dim _ActDataTalk As String    '上記実行データ（Talk：音声用）
        Dim _Done As Boolean        '完了した場合Trueを設定

    End Structure


    '-----------------------------------------
    '■日程データ処理項目構造体（順次待機型）
    '-----------------------------------------

    Public Structure _TaskSet
        Dim _Name As String
        Dim _Enable As Boolean
        Dim _ST As Integer
        Dim _EnbLastDay As Boolean      '月末処理有効
        Dim _EnbHoliDay As Boolean      '祝日
        Dim _EnbWeekDay As Boolean      '日曜日及び祝日を除く
        Dim _Enb1stWeekDay As Boolean   '月初めウィークデー
        Dim _EnbDoW As Boolean          '曜日指定
        ''' <summary>
        ''' List fields are Nothing in a new structure until they are assigned. Copying the
        ''' structure copies only the reference, so both copies share one list.
        ''' </summary>
        Dim _DoW As List(Of Integer)
        Dim _DoW_WeekNum As List(Of Integer)
        Dim _EnbDays As Boolean         '日にち指定
        Dim _Days As List(Of Integer)
        Dim _Act As Integer
        Dim _ActData As String
        Dim _Done As Boolean
    End Structure

    Public Structure _IntvSet
        Dim _Name As String
        Dim _Enable As Boolean
        Dim _ST As Integer
        Dim _ET As Integer
        '--------
        Dim _EnbLastDay As Boolean      '月末処理有効
        Dim _EnbHoliDay As Boolean      '祝日
        Dim _EnbWeekDay As Boolean      '日曜日及び祝日を除く
        Dim _Enb1stWeekDay As Boolean   '月初めウィークデー
        Dim _EnbDoW As Boolean          '曜日指定
        Dim _DoW As List(Of Integer)
        Dim _EnbDays As Boolean         '日にち指定
        Dim _Days As List(Of Integer)
        '--------
        Dim _Mute As Boolean
        Dim _Intv As Integer
    End Structure

    '-----------------------------------------
    '■日本語漢字・かな辞書変換(COMベース）
    '-----------------------------------------

    '言語解析メインクラス
    Public Class JPReverseConv
        '言語解析インターフェイス定義
        <ComImport(), InterfaceType(ComInterfaceType.InterfaceIsIUnknown), Guid("019F7152-E6DB-11D0-83C3-00C04FDDB82E")>
        Private Interface IFELanguage
            Sub Open()
            Sub Close()
            ''' <summary>
            ''' COM calls interface methods by position. These placeholders hold their slots so that
            ''' GetPhonetic lands on the right entry, and removing or reordering them would call the
            ''' wrong method.
            ''' </summary>
            Sub Dummy5()
            Sub Dummy6()
            ''' <summary>
            ''' The string passes both ways as a COM BSTR.
            ''' </summary>
            Function GetPhonetic(<MarshalAs(UnmanagedType.BStr)>
              ByVal str As String,
              ByVal start As Integer,
              ByVal length As Integer) _
              As <MarshalAs(UnmanagedType.BStr)> String
            Sub Dummy8()
        End Interface

        '変換処理メインモジュール
        Public Shared Function Main(ByVal _Src As String) As String

            Dim _ReturnValue As String = ""

            Try
                Dim Dummy As Integer = 0
                ' An unregistered ProgID makes CreateInstance throw, and the error is logged. An
                ' object lacking the interface makes TryCast give Nothing, and the call is
                ' skipped. Either way the result stays "".
                Dim ifeLanguage = TryCast(Activator.CreateInstance(Type.GetTypeFromProgID("MSIME.Japan")), IFELanguage)
                If (ifeLanguage IsNot Nothing) Then
                    ifeLanguage.Open()
                    ' Start 1 with length -1 asks for the reading of the whole input from its
                    ' first character.
                    _ReturnValue = ifeLanguage.GetPhonetic(_Src, 1, -1)
                    ifeLanguage.Close()
                End If
            Catch ex As Exception
                _LogOut(ex)
            End Try
            ' The result is "" after any failure or when no converter was available.
            Return _ReturnValue

        End Function

    End Class

End Module
