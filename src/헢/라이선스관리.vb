Imports System.Data.SQLite
Imports System.IO
Imports System.Text
Imports System.Net
Imports System.Net.Security
Imports System.Web
Imports App

Namespace 헢
Public Class 라이선스관리
    Public 라이선스명 As String

    Public 시리얼 As String

    Public 머신명 As String

    Public 머신번호 As String

    Public 바이오스 As String

    Public 장치정보1 As String

    Public 장치정보3 As String

    Public 장치정보2 As String

    Public 라이선스키 As String

    Public 고유번호 As String

    Public 이름 As String

    Public 메일 As String

    Public Const 장비_추가기기 As Integer = 1

    Public Const 장비_추가사용자 As Integer = 2

    Public Const 장비_PC As Integer = 0

    Public Const 장비_없음 As Integer = -1

    Public Const 상태_인증 As Integer = 1

    Public Const 상태_만료 As Integer = 2

    Public Const 상태_체험 As Integer = 3

    Public Const 상태_미인증 As Integer = 0

    ' 추가기기수
    Public 추가기기수 As Integer

    ' 추가사용자수
    Public 추가사용자수 As Integer

    ' 유효기간
    Public 유효기간 As Date

    ' 상태
    Public 상태 As Integer

    ' 토큰
    Public 토큰 As String

    Public 최근응답값 As String

    Public 응답정보 As String

    ' 트라이얼 여부
    Public 트라이얼여부 As Boolean

    Public 체험상태 As Integer

    Public 최근확인일자 As String

    ' 서버에 최근에 물어본 날
    Public 서버확인일 As Date

    ' 메세지
    Public 메시지 As String

    Public 파일내용 As String

    ' 생성자
    Public Sub New()

        Me.라이선스명 = ResourceStrings.빈문자열()
        Me.시리얼 = ResourceStrings.빈문자열()
        머신명 = ResourceStrings.빈문자열()
        Me.바이오스 = ResourceStrings.빈문자열()
        Me.장치정보1 = ResourceStrings.빈문자열()
        Me.장치정보3 = ResourceStrings.빈문자열()
        Me.장치정보2 = ResourceStrings.빈문자열()
        Me.라이선스키 = ResourceStrings.라이선스키()
        Me.고유번호 = 환경.고유번호()
        Me.이름 = ResourceStrings.빈문자열()
        Me.메일 = ResourceStrings.빈문자열()

        Me.상태 = 상태_미인증
        Me.체험상태 = -1
        최근확인일자 = ResourceStrings.빈문자열()
        메시지 = ResourceStrings.빈문자열()
        파일내용 = ResourceStrings.빈문자열()

        Call 정보확인()

    End Sub

    ' 지원장비이름확인
    Public Function 지원장비이름확인() As Object

        Dim strreturn As String = ResourceStrings.빈문자열()

        Select Case Me.상태
            Case 장비_추가기기
                strreturn = ResourceStrings.추가기기()
            Case 장비_추가사용자
                strreturn = ResourceStrings.추가사용자()
            Case 장비_PC
                strreturn = ResourceStrings.PC()
            Case 상태_체험
                strreturn = ResourceStrings.모바일()
            Case Else
                strreturn = ResourceStrings.알수없음()
        End Select

        Return strreturn
    End Function

    ' 기존 인증파일을 찾아서 처리하자.
    Public Function 기존에인증파일확인() As Object
        On Error Resume Next
        Dim dic As New Dictionary(Of String, String)
        Dim lic As New 라이선스관리
        dic.Clear()

        If System.IO.File.Exists(환경.프로그램_실행경로 & ResourceStrings.기존_인증키_파일명()) Then

            환경.로그기록(ResourceStrings.기존_인증키_확인())
            dic.Add(ResourceStrings.항목_라이선스키(), ResourceStrings.빈문자열())
            dic.Add(ResourceStrings.항목_고유번호(), ResourceStrings.빈문자열())
            dic.Add(ResourceStrings.키_이름(), ResourceStrings.빈문자열())
            dic.Add(ResourceStrings.항목_메일(), ResourceStrings.빈문자열())

            Dim doc As New System.Xml.XmlDocument
            Dim ds As New DataSet

            doc.Load(환경.프로그램_실행경로 & ResourceStrings.기존_인증키_파일명())
            ds.ReadXml(New System.Xml.XmlTextReader(New System.IO.StringReader(doc.DocumentElement.OuterXml)))

            dic(ResourceStrings.항목_라이선스키()) = ds.Tables(0).Rows(0).Item(ResourceStrings.항목_라이선스키()).ToString()
            dic(ResourceStrings.항목_고유번호()) = ds.Tables(0).Rows(0).Item(ResourceStrings.항목_고유번호()).ToString()
            dic(ResourceStrings.키_이름()) = ds.Tables(0).Rows(0).Item(ResourceStrings.키_이름()).ToString()
            dic(ResourceStrings.항목_메일()) = ds.Tables(0).Rows(0).Item(ResourceStrings.항목_메일()).ToString()

            lic.라이선스명 = dic(ResourceStrings.키_이름())

            If lic.서버에서인증받았거나() = True Then

                Call lic.XML저장()

                IO.File.Delete(환경.프로그램_실행경로 & ResourceStrings.기존_인증키_파일명())
                환경.로그기록(ResourceStrings.파일삭제())

            Else
                MsgBox(ResourceStrings.기존_인증키_오류() & lic.메시지, MsgBoxStyle.Exclamation)
                환경.로그기록(ResourceStrings.기존_인증키_오류() & lic.메시지)

            End If

        End If

    End Function


    ' 정보확인
    Public Function 정보확인() As Object
        On Error Resume Next
        머신명 = System.Environment.MachineName
        Me.머신번호 = 시스템_머신넘버()
        Me.바이오스 = 시스템_바이오스()
        Me.장치정보1 = WMI_문자읽기(ResourceStrings.WMI_클래스1(), ResourceStrings.WMI_속성1())
        Me.장치정보2 = WMI_문자읽기(ResourceStrings.WMI_클래스2(), ResourceStrings.WMI_속성1())
        Me.장치정보3 = WMI_문자읽기(ResourceStrings.WMI_클래스3(), ResourceStrings.WMI_속성3())

        Return True
    End Function


    ' XML저장
    Public Function XML저장() As Object
        Dim li As New List(Of String)


        Dim sw As StringWriter = New StringWriter()
        Dim xs As New System.Xml.Serialization.XmlSerializer(li.GetType())

        li.Add(Me.라이선스명)
        li.Add(Me.시리얼)
        li.Add(Me.라이선스키)
        li.Add(Me.이름)
        li.Add(Me.메일)
        li.Add(Me.체험상태)
        li.Add(Me.서버확인일)
        li.Add(Me.최근확인일자)
        li.Add(머신명)
        li.Add(Me.머신번호)
        li.Add(Me.바이오스)
        li.Add(Me.장치정보1)
        li.Add(Me.장치정보3)
        li.Add(Me.장치정보2)
        xs.Serialize(sw, li)

        파일내용 = 기존인증키_문자열(sw.ToString, ResourceStrings.인증키_암호())
        System.IO.File.WriteAllText(환경.프로그램_실행경로 & ResourceStrings.인증키_파일명(), 파일내용)

        Return True

    End Function

    ' XML읽기
    Public Function XML읽기() As Object
        Try
            Dim strTempXML As String


            파일내용 = System.IO.File.ReadAllText(환경.프로그램_실행경로 & ResourceStrings.인증키_파일명())

            If 파일내용.Length > 0 Then

                strTempXML = 평문문자열_기존인증키(파일내용, ResourceStrings.인증키_암호())
                Dim setting As New System.Xml.XmlReaderSettings()
                setting.CheckCharacters = False
                Dim xs As New System.Xml.Serialization.XmlSerializer(GetType(List(Of String)))

                Dim li As List(Of String) = xs.Deserialize(System.Xml.XmlReader.Create(New StringReader(strTempXML), setting))

                Me.라이선스명 = li.Item(0)
                Me.시리얼 = li.Item(1)
                Me.이름 = li.Item(3)
                Me.메일 = li.Item(4)

                최근확인일자 = li.Item(7)

                Dim 일치숫자 As Integer = 0

                If li.Item(8) = 머신명 Then 일치숫자 += 1
                If li.Item(9) = Me.머신번호 Then 일치숫자 += 1
                If li.Item(10) = Me.바이오스 Then 일치숫자 += 1
                If li.Item(11) = Me.장치정보1 Then 일치숫자 += 1
                If li.Item(12) = Me.장치정보3 Then 일치숫자 += 1
                If li.Item(13) = Me.장치정보2 Then 일치숫자 += 1

                If 일치숫자 < 3 Then
                    Me.상태 = 상태_만료
                    Return True
                End If

                If (li.Item(0).Trim.Length > 0) AndAlso (li.Item(1).Length > 0) Then
                    Me.상태 = 상태_인증
                Else
                    Me.상태 = 상태_미인증
                End If


                If li.Item(0).Trim.Length = 0 And CDbl(li.Item(5)) > -1 Then
                    Me.상태 = 상태_체험
                    Me.체험상태 = 1
                    If Date.Parse(li.Item(6)) < Date.Now Then
                        Me.상태 = 상태_만료
                        Me.체험상태 = 2
                    End If
                End If

                If 일치숫자 < 6 Then
                    Call XML저장()
                End If

            Else
                Me.상태 = 상태_미인증
            End If

        Catch

        End Try

        Return True
    End Function

    ' 인증 여부 확인
    Public Function 트라이얼여부확인() As Object
        Call XML읽기()

        If Me.상태 = 상태_인증 Then Return True

        Return False
    End Function


    ' 서버 인증
    Public Function 서버에서인증받았거나() As Object

        Dim 쿼리스트링 As System.Collections.Specialized.NameValueCollection = System.Web.HttpUtility.ParseQueryString(String.Empty)
        쿼리스트링.Add(ResourceStrings.키_라이선스키(), Me.라이선스키)
        쿼리스트링.Add(ResourceStrings.키_이름(), Me.라이선스명)
        쿼리스트링.Add(ResourceStrings.키_머신명(), 머신명)
        쿼리스트링.Add(ResourceStrings.키_머신번호(), Me.머신번호)
        쿼리스트링.Add(ResourceStrings.키_바이오스(), Me.바이오스)
        쿼리스트링.Add(ResourceStrings.키_장치정보1(), Me.장치정보1)
        쿼리스트링.Add(ResourceStrings.키_장치정보3(), Me.장치정보3)
        쿼리스트링.Add(ResourceStrings.키_장치정보2(), Me.장치정보2)

        Dim strPOSTData As String = 쿼리스트링.ToString

        ' 문자열이 있으면..처리하자.
        Dim strTemperReceive As String = 서버통신(ResourceStrings.인증서버(), strPOSTData)

        If strTemperReceive IsNot Nothing Then

            Dim str서버응답 As String = strTemperReceive.Split(vbLf)(0)
            Dim tagArry As String() = str서버응답.Split(":")

            If tagArry(1) = ResourceStrings.태그_라이센스서버() Then

                ApplyLicenseData()

                Me.시리얼 = tagArry(2)
                Me.상태 = 상태_인증
                Return True

            Else
                Me.메시지 = tagArry(2)
            End If

        End If

        Return False


    End Function



    ' 라이선스 반환
    Public Function 라이선스반환() As Object


        Dim 쿼리스트링 As System.Collections.Specialized.NameValueCollection = System.Web.HttpUtility.ParseQueryString(String.Empty)
        쿼리스트링.Add(ResourceStrings.키_라이선스키(), Me.라이선스키)
        쿼리스트링.Add(ResourceStrings.키_이름(), Me.라이선스명)
        쿼리스트링.Add(ResourceStrings.키_머신명(), 머신명)
        쿼리스트링.Add(ResourceStrings.키_시리얼(), Me.시리얼)
        쿼리스트링.Add(ResourceStrings.키_머신번호(), Me.머신번호)
        쿼리스트링.Add(ResourceStrings.키_바이오스(), Me.바이오스)
        쿼리스트링.Add(ResourceStrings.키_장치정보1(), Me.장치정보1)
        쿼리스트링.Add(ResourceStrings.키_장치정보3(), Me.장치정보3)
        쿼리스트링.Add(ResourceStrings.키_장치정보2(), Me.장치정보2)
        Dim strPOSTData As String = 쿼리스트링.ToString

        Dim strTemperReceive As String = 서버통신(ResourceStrings.반환서버(), strPOSTData)


        ' 문자열이 있으면..처리하자.
        If strTemperReceive IsNot Nothing Then
            Dim str서버응답 As String = strTemperReceive.Split(vbLf)(0)
            Dim tagArry As String() = str서버응답.Split(":")

            If tagArry(1) = ResourceStrings.태그_라이센스서버() Then
                ' 반환했음 인증받은 정보를 지우자.
                Me.라이선스명 = ResourceStrings.빈문자열()
                Me.시리얼 = ResourceStrings.빈문자열()
                Me.상태 = 상태_미인증
                System.IO.File.Delete(환경.프로그램_실행경로 & ResourceStrings.인증키_파일명())

                Return True
            ElseIf tagArry(1) = ResourceStrings.태그_오류() Then
                ' 오류면.. 오류메세지를 저장하자.
                Me.메시지 = tagArry(2)
                Return False
            End If

        End If

        Return False


    End Function

    ' 
    Public Function Get라이센스와환경변수가충분한가() As Object
        SQLite데이터베이스_컨텍스트.반드시코드가실행되도록한다()


        Dim db As New SQLiteConnection(SQLite데이터베이스_컨텍스트.현재_ConnectionString)

        db.Open()

        Try
            Dim CheckCmd As New SQLiteCommand(db)
            CheckCmd.CommandText = ResourceStrings.사용자수_쿼리()

            If CheckCmd.ExecuteScalar() >= 100 Then
                Return False
            End If

        Catch ex As Exception
            db.Close()
            Return True
        End Try

        db.Close()

        Return True
    End Function

    ' 라이센스 초기화
    Private Function 라이선스초기화() As Object

        Me.상태 = 상태_미인증
        Me.체험상태 = -1
        최근확인일자 = ResourceStrings.빈문자열()
        서버확인일 = Nothing
        메시지 = ResourceStrings.빈문자열()

        Return True

    End Function

    ' 시간파일 확인하기
    Public Function 시간파일확인하기() As Object
        Dim 오류있음 As Boolean = False
        Try
            If File.Exists(환경.프로그램_실행경로 & ResourceStrings.시간파일_이름()) Then

                Dim 평문 As String = 환경.암호도구.평문문자열(File.ReadAllText(환경.프로그램_실행경로 & ResourceStrings.시간파일_이름()))
                Dim now As Object = SQLite데이터베이스_컨텍스트.현재시각값()
                Dim 배열() As String = 평문.Split("|"c)

                If IO.File.GetCreationTime(환경.프로그램_실행경로 & ResourceStrings.날짜파일_이름()).ToString() <> 배열(0) Then 오류있음 = True
                If Math.Abs(CInt(now) - CInt(배열(1))) >= 10 Then 오류있음 = True

            Else

                오류있음 = True
            End If

        Catch ex As Exception

            오류있음 = True

        End Try


        If 오류있음 Then
            MsgBox(ResourceStrings.시간오류_메시지(), MsgBoxStyle.Critical)

            Return True
        End If

        Return False
    End Function

    ' 라이선스 정보 받기
    Public Function ApplyLicenseData() As Object

        Dim 쿼리스트링 As System.Collections.Specialized.NameValueCollection = System.Web.HttpUtility.ParseQueryString(String.Empty)

        쿼리스트링.Add(ResourceStrings.키_이름(), Me.라이선스명)
        쿼리스트링.Add(ResourceStrings.키_머신명(), 머신명)
        쿼리스트링.Add(ResourceStrings.키_시리얼(), Me.시리얼)
        쿼리스트링.Add(ResourceStrings.키_머신번호(), Me.머신번호)
        쿼리스트링.Add(ResourceStrings.키_바이오스(), Me.바이오스)
        쿼리스트링.Add(ResourceStrings.키_장치정보1(), Me.장치정보1)
        쿼리스트링.Add(ResourceStrings.키_장치정보3(), Me.장치정보3)

        쿼리스트링.Add(ResourceStrings.키_장치정보2(), Me.장치정보2)

        Dim strPOSTData As String = 쿼리스트링.ToString()
        Dim strTemperReceive As String = 서버통신(ResourceStrings.라이선스정보서버(), strPOSTData)

        If strTemperReceive IsNot Nothing Then
            Dim 전체응답행() As String = strTemperReceive.Split(vbLf)

            If 전체응답행(0).Split(":")(1) = ResourceStrings.태그_라이센스서버() Then
                Me.추가기기수 = CInt(전체응답행(2))
                Me.추가사용자수 = CInt(전체응답행(3))
                Me.이름 = 전체응답행(4)
                Me.메일 = 전체응답행(5)
                Me.유효기간 = CDate(전체응답행(6))
                If 전체응답행.Count >= 8 AndAlso 전체응답행(7).ToString IsNot ResourceStrings.빈문자열() Then
                    Me.상태 = CInt(전체응답행(7))
                End If
            End If

            Return True
        End If

        Return False
    End Function


    ' 주기적체크
    Public Function GetLicenseCycleCheck() As Object

        Call 라이선스초기화()

        Dim 쿼리스트링 As System.Collections.Specialized.NameValueCollection = System.Web.HttpUtility.ParseQueryString(String.Empty)
        쿼리스트링.Add(ResourceStrings.키_라이선스키(), Me.라이선스키)
        쿼리스트링.Add(ResourceStrings.키_고유번호(), Me.고유번호)
        쿼리스트링.Add(ResourceStrings.키_이름(), Me.라이선스명)
        쿼리스트링.Add(ResourceStrings.키_시리얼(), Me.시리얼)
        쿼리스트링.Add(ResourceStrings.키_머신명(), 머신명)
        쿼리스트링.Add(ResourceStrings.키_머신번호(), Me.머신번호)
        쿼리스트링.Add(ResourceStrings.키_바이오스(), Me.바이오스)
        쿼리스트링.Add(ResourceStrings.키_장치정보1(), Me.장치정보1)
        쿼리스트링.Add(ResourceStrings.키_장치정보3(), Me.장치정보3)
        쿼리스트링.Add(ResourceStrings.키_장치정보2(), Me.장치정보2)

        Dim strPOSTData As String = 쿼리스트링.ToString()


        Dim strTemperReceive As String = 서버통신(ResourceStrings.체크서버(), strPOSTData)

        If strTemperReceive IsNot Nothing Then

            Dim 전체응답행() As String = strTemperReceive.Split(vbLf)
            Dim 첫줄() As String = 전체응답행(0).Split(":")
            Dim 태그 As String = 첫줄(0)


            Select Case 태그
                Case ResourceStrings.태그_라이센스서버()
                    Me.상태 = 상태_인증

                Case ResourceStrings.태그_인증만료()
                    Me.상태 = 상태_체험
                    Me.체험상태 = 2
                    메시지 = 첫줄(1)
                    Call XML저장()

                Case ResourceStrings.태그_라이센스사용중지()
                    Me.상태 = 상태_체험
                    Me.체험상태 = 1

                Case ResourceStrings.태그_라이선스삭제()
                    Me.상태 = 상태_만료
                    메시지 = 첫줄(1)
                    File.Delete(환경.프로그램_실행경로 & ResourceStrings.인증키_파일명())


                Case Else
                    Me.상태 = 상태_미인증
            End Select


            Me.토큰 = 전체응답행(2)
            Me.응답정보 = 전체응답행(4)
            Me.최근응답값 = 전체응답행(5)
            Me.트라이얼여부 = CBool(전체응답행(3))

            If 메시지.Length > 1 Then
                MsgBox(메시지, MsgBoxStyle.Exclamation)
            End If

            If Me.트라이얼여부 Then
                환경.로그기록(ResourceStrings.라이선스트라이얼())
            End If

            Return True

        End If

        Return False

    End Function

    ' 무료사용 확인
    Public Function Get무료사용신청확인() As Object
        Call 라이선스초기화() ' 초기화 한다.
        Dim 쿼리스트링 As System.Collections.Specialized.NameValueCollection = System.Web.HttpUtility.ParseQueryString(String.Empty)
        쿼리스트링.Add(ResourceStrings.키_라이선스키(), Me.라이선스키)
        쿼리스트링.Add(ResourceStrings.키_머신명(), 머신명)
        쿼리스트링.Add(ResourceStrings.키_머신번호(), Me.머신번호)
        쿼리스트링.Add(ResourceStrings.키_바이오스(), Me.바이오스)
        쿼리스트링.Add(ResourceStrings.키_장치정보1(), Me.장치정보1)
        쿼리스트링.Add(ResourceStrings.키_장치정보3(), Me.장치정보3)
        쿼리스트링.Add(ResourceStrings.키_장치정보2(), Me.장치정보2)

        Dim strPOSTData As String = 쿼리스트링.ToString()
        Dim strTemperReceive As String = 서버통신(ResourceStrings.무료사용확인서버(), strPOSTData)

        If strTemperReceive <> ResourceStrings.빈문자열() Then
            Dim arr전체응답() As String = strTemperReceive.Split(vbLf)
            Dim 첫줄응답() As String = arr전체응답(0).Split(":")

            Select Case 첫줄응답(0)
                Case ResourceStrings.태그_라이센스서버()
                    Me.체험상태 = 0
                Case ResourceStrings.태그_라이선스_소유_불가()
                    Me.체험상태 = 2
                Case ResourceStrings.태그_라이선스_사용_만료()
                    Me.체험상태 = 1

            End Select

            최근확인일자 = arr전체응답(1)
            서버확인일 = CDate(arr전체응답(2))
            Return True

        End If


        Return False

    End Function

    ' 서버 통신
    Private Function 서버통신(ByVal URL As String, ByVal POSTDATA As String) As Object
        ServicePointManager.ServerCertificateValidationCallback = Function(sender, certificate, chain, errors) errors = SslPolicyErrors.None

        Try
            Dim req As HttpWebRequest = WebRequest.Create(URL)
            Dim byteArray() As Byte = Text.Encoding.UTF8.GetBytes(POSTDATA)

            req.UserAgent = ResourceStrings.사용자에이전트()
            req.Method = ResourceStrings.메소드()
            req.ContentType = ResourceStrings.콘텐츠타입()
            req.ContentLength = byteArray.Length
            Dim postStream As IO.Stream = req.GetRequestStream()
            postStream.Write(byteArray, 0, byteArray.Length)
            postStream.Close()

            Dim resp As HttpWebResponse = CType(req.GetResponse(), HttpWebResponse)

            Dim dataStream As IO.Stream = resp.GetResponseStream()

            Dim str응답 As String = New StreamReader(dataStream).ReadToEnd()
            resp.Close()

            If str응답 IsNot Nothing Then
                Return str응답

            End If

        Catch ex As Exception
            MsgBox(ResourceStrings.서버와의_통신_오류() & ex.Message, MsgBoxStyle.Exclamation)

        End Try

        Return Nothing
    End Function


    ' 시스템 머신넘버를 취득한다.
    Private Function 시스템_머신넘버() As Object

        Dim strTemper As String = ResourceStrings.빈문자열()
        Try
            Dim subkey As Microsoft.Win32.RegistryKey

            If Environment.Is64BitOperatingSystem Then
                subkey = Microsoft.Win32.RegistryKey.OpenBaseKey(Microsoft.Win32.RegistryHive.LocalMachine, Microsoft.Win32.RegistryView.Registry64)
            Else
                subkey = Microsoft.Win32.RegistryKey.OpenBaseKey(Microsoft.Win32.RegistryHive.LocalMachine, Microsoft.Win32.RegistryView.Registry32)
            End If

            strTemper = Me.바이트배열_문자열(subkey.OpenSubKey(ResourceStrings.머신넘버_키값()).GetValue(ResourceStrings.머신넘버_값1()))


            If strTemper = ResourceStrings.빈문자열() Or strTemper = Nothing Then
                strTemper = Me.바이트배열_문자열(subkey.OpenSubKey(ResourceStrings.머신넘버_키값()).GetValue(ResourceStrings.머신넘버_값2()))
            End If

            If strTemper = ResourceStrings.빈문자열() Or strTemper = Nothing Then
                strTemper = subkey.OpenSubKey(ResourceStrings.머신넘버_키값()).GetValue(ResourceStrings.머신넘버_값3())
            End If
        Catch ex As Exception
            strTemper = ResourceStrings.빈문자열()
        End Try

        Return strTemper
    End Function

    ' 시스템 바이오스를 취득한다.
    Private Function 시스템_바이오스() As Object

        Dim strTemper As String = ResourceStrings.빈문자열()

        Try

            Dim subkey As Microsoft.Win32.RegistryKey
            If Environment.Is64BitOperatingSystem Then
                subkey = Microsoft.Win32.RegistryKey.OpenBaseKey(Microsoft.Win32.RegistryHive.LocalMachine, Microsoft.Win32.RegistryView.Registry64)
            Else
                subkey = Microsoft.Win32.RegistryKey.OpenBaseKey(Microsoft.Win32.RegistryHive.LocalMachine, Microsoft.Win32.RegistryView.Registry32)
            End If

            strTemper = subkey.OpenSubKey(ResourceStrings.바이오스_키값()).GetValue(ResourceStrings.바이오스_값1()).ToString


            If strTemper = ResourceStrings.빈문자열() Or strTemper = Nothing Then
                strTemper = Me.바이트배열_문자열(subkey.OpenSubKey(ResourceStrings.머신넘버_키값()).GetValue(ResourceStrings.바이오스_값2()))
            End If


            If strTemper = ResourceStrings.빈문자열() Or strTemper = Nothing Then
                strTemper = Me.바이트배열_문자열(subkey.OpenSubKey(ResourceStrings.머신넘버_키값()).GetValue(ResourceStrings.바이오스_값3()))
            End If

        Catch ex As Exception
            strTemper = ResourceStrings.빈문자열()
        End Try

        Return strTemper

    End Function

    ' WMI 문자읽기
    Private Function WMI_문자읽기(ByVal 클래스명 As String, ByVal 속성명 As String) As Object

        Try

            Dim obj_ManagementClass As New System.Management.ManagementObjectSearcher(String.Format(ResourceStrings.WMI_쿼리형식(), 속성명, 클래스명))
            Return CType(obj_ManagementClass.Get(), System.Collections.IEnumerable).Cast(Of Object)().ElementAtOrDefault(0)(속성명).ToString().Trim()
        Catch ex As Exception
            Return ResourceStrings.빈문자열()
        End Try

    End Function

    ' 종료 안내: the program restarts to apply a licence change.
    Public Sub exitMsg()
        환경.로그기록(ResourceStrings.라이선스변경_재시작())
    End Sub

    ' 바이트배열문자열
    Private Function 바이트배열_문자열(ByVal byteStr() As Byte) As String
        Dim sb As New StringBuilder(byteStr.Length * 2)

        For Each 바이트 As Byte In byteStr
            sb.Append(Hex(바이트))
        Next

        Return sb.ToString()

    End Function


    ' 기존인증키_문자열
    Private Function 기존인증키_문자열(ByVal origEncData As String, ByVal privateKey As String) As String

        Dim rm As New System.Security.Cryptography.RijndaelManaged
        Dim md5 As New System.Security.Cryptography.MD5CryptoServiceProvider
        Dim origKey(31) As Byte
        Dim hashKey As Byte() = md5.ComputeHash(Text.Encoding.ASCII.GetBytes(privateKey))
        Array.Copy(hashKey, 0, origKey, 0, 16)
        Array.Copy(hashKey, 0, origKey, 15, 16)
        rm.Key = origKey
        rm.Mode = System.Security.Cryptography.CipherMode.ECB
        Dim encryptor As System.Security.Cryptography.ICryptoTransform = rm.CreateEncryptor
        Dim arrEncData As Byte() = Text.Encoding.ASCII.GetBytes(origEncData)

        Return Convert.ToBase64String(encryptor.TransformFinalBlock(arrEncData, 0, arrEncData.Length))

    End Function


    ' 평문문자열_기존인증키
    Private Function 평문문자열_기존인증키(ByVal encData As String, ByVal privateKey As String) As String

        Dim rm As New System.Security.Cryptography.RijndaelManaged
        Dim md5 As New System.Security.Cryptography.MD5CryptoServiceProvider
        Dim origKey(31) As Byte
        Dim hashKey As Byte() = md5.ComputeHash(Text.Encoding.ASCII.GetBytes(privateKey))
        Array.Copy(hashKey, 0, origKey, 0, 16)
        Array.Copy(hashKey, 0, origKey, 15, 16)
        rm.Key = origKey
        rm.Mode = System.Security.Cryptography.CipherMode.ECB
        Dim decryptor As System.Security.Cryptography.ICryptoTransform = rm.CreateDecryptor
        Dim arrByteEncData As Byte() = Convert.FromBase64String(encData)

        Return Text.Encoding.ASCII.GetString(decryptor.TransformFinalBlock(arrByteEncData, 0, arrByteEncData.Length))

    End Function


End Class
End Namespace
