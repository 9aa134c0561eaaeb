' Sends HTTP requests through HttpWebRequest and returns a small HttpResponse holding status, text
' and body bytes, turning network failures into a returned result instead of an exception. The
' public HttpRequestPost and HttpRequestGet overloads all go through the retrying HttpRequest.
' That calls the string _HttpRequest, which UTF-8 encodes the body and hands it to the byte
' _HttpRequest that does the exchange. Every request reads the instance fields for timeout,
' response cap, retry delay, credentials and user agent.
Imports System.Net
Imports System.IO
Imports System.Text
Imports System.Security.Cryptography.X509Certificates
Imports System.Net.Security

Public Class HttpRequest

	Private mstrDefaultPostContentType As String = "application/x-www-form-urlencoded"
	''' <summary>
	''' Seconds; multiplied by 1000 when copied to HttpWebRequest.Timeout, which takes milliseconds.
	''' </summary>
	Private Timeout As Integer = 30
	''' <summary>
	''' Upper bound on body bytes read; 0 means read the full declared Content-Length.
	''' </summary>
	Private MaxResponseLen As Integer
	''' <summary>
	''' Milliseconds passed to Thread.Sleep after each non-OK attempt.
	''' </summary>
	Private RetryDelay As Integer

	''' <summary>
	''' A non-empty UserName or Password makes each request carry a Basic Authorization header.
	''' </summary>
	Private UserName As String = String.Empty
	Private Password As String = String.Empty
	Private UserAgent As String = "Netstore/2010"

#Region "Initialization"
	' default constructor
	Sub New()
	End Sub
	Sub New(ByVal pfAcceptAllCertificates As Boolean)
		If pfAcceptAllCertificates = True Then ServicePointManager.ServerCertificateValidationCallback = AddressOf Me.ValidateCertificate
	End Sub
	Private Function ValidateCertificate(ByVal sender As Object, ByVal certificate As X509Certificate, ByVal chain As X509Chain, ByVal sslPolicyErrors As SslPolicyErrors) As Boolean
		Return True
	End Function
#End Region

#Region "HTTP functions"
	Public Class HttpResponse
		Public StatusCode As Integer
		Public StatusText As String
		Public ServerTimeout As Boolean
		Public ResponseData As String
		Public ResponseDataBytes() As Byte
	End Class
	Public Function HttpRequest(ByVal pstrAddress As String, ByVal pstrContent As String, ByVal pstrContentType As String, ByVal pMethod As HttpMethod) As HttpResponse
		Return HttpRequest(pstrAddress, pstrContent, pstrContentType, pMethod, 0)
	End Function
	''' <summary>
	''' Total attempts are max(pintRetryCount, 1): with 2, a failure drops the count to 1 and
	''' retries, and a second failure drops it to 0 and stops. With 0 or less, a single attempt is
	''' made. Only status 200 ends the loop early. The sleep also runs after the last failed
	''' attempt, and the last response is returned whatever its status.
	''' </summary>
	Public Function HttpRequest(ByVal pstrAddress As String, ByVal pstrContent As String, ByVal pstrContentType As String, ByVal pMethod As HttpMethod, ByVal pintRetryCount As Integer) As HttpResponse
		Dim objR As HttpResponse
		Do
			objR = _HttpRequest(pstrAddress, pstrContent, pMethod, pstrContentType)
			If objR.StatusCode <> HttpStatusCode.OK Then
				pintRetryCount -= 1
				System.Threading.Thread.Sleep(Me.RetryDelay)
			Else
				Exit Do
			End If
		Loop Until pintRetryCount < 1
		Return objR
	End Function
	Public Function HttpRequestPost(ByVal pstrAddress As String, ByVal pstrContent As String) As HttpResponse
		Return HttpRequest(pstrAddress, pstrContent, Me.mstrDefaultPostContentType, HttpMethod.Post, 0)
	End Function
	Public Function HttpRequestPost(ByVal pstrAddress As String, ByVal pstrContent As String, ByVal pstrContentType As String) As HttpResponse
		Return HttpRequest(pstrAddress, pstrContent, pstrContentType, HttpMethod.Post, 0)
	End Function
	Public Function HttpRequestPost(ByVal pstrAddress As String, ByVal pstrContent As String, ByVal pstrContentType As String, ByVal pintRetryCount As Integer) As HttpResponse
		Return HttpRequest(pstrAddress, pstrContent, pstrContentType, HttpMethod.Post, pintRetryCount)
	End Function
	Public Function HttpRequestGet(ByVal pstrAddress As String) As HttpResponse
		Return HttpRequest(pstrAddress, String.Empty, String.Empty, HttpMethod.Get, 0)
	End Function
	Public Function HttpRequestGet(ByVal pstrAddress As String, ByVal pintRetryCount As Integer) As HttpResponse
		Return HttpRequest(pstrAddress, String.Empty, String.Empty, HttpMethod.Get, pintRetryCount)
	End Function
	''' <summary>
	''' UTF-8 encodes the body so both overloads send bytes; for GET the empty string gives a
	''' zero-length array that is never written.
	''' </summary>
	Private Function _HttpRequest(ByVal pstrAddress As String, ByVal pstrContent As String, ByVal pMethod As HttpMethod, ByVal pstrContentType As String) As HttpResponse
		Dim abContent() As Byte
		Dim objUTF8Encoding As System.Text.UTF8Encoding = New System.Text.UTF8Encoding
		abContent = objUTF8Encoding.GetBytes(pstrContent)
		Return _HttpRequest(pstrAddress, abContent, pMethod, pstrContentType)
	End Function
	Private Function _HttpRequest(ByVal pstrAddress As String, ByVal pbContent() As Byte, ByVal pMethod As HttpMethod, ByVal pstrContentType As String) As HttpResponse
		Dim objHttpReq As System.Net.HttpWebRequest
		Dim objHttpReader As BinaryReader
		Dim objHttpWriter As BinaryWriter
		Dim intResponseLen As Integer
		Dim objHttpRes As HttpWebResponse = Nothing
		Dim objResponse As HttpResponse = New HttpResponse

		objHttpWriter = Nothing
		objHttpReader = Nothing

		Try

			' CType throws InvalidCastException for a non-HTTP scheme such as file:, and that is
			' not caught below.
			objHttpReq = CType(WebRequest.Create(pstrAddress), HttpWebRequest)
			With objHttpReq
				.Timeout = Me.Timeout * 1000
				' The method value's ToString text becomes the request verb.
				.Method = pMethod.ToString
				.UserAgent = Me.UserAgent
				If Me.UserName.Length > 0 Or Me.Password.Length > 0 Then
					.Headers.Add("Authorization", GetBasicCredentialHeader(Me.UserName, Me.Password))
				End If
				If pMethod = HttpMethod.Post Then
					' ContentLength is set before GetRequestStream, since the request stream is
					' only opened further down.
					.ContentLength = pbContent.Length
					.ContentType = pstrContentType
					.Accept = "*/*"
					.Expect = vbNullString
				End If
			End With
			If pMethod = HttpMethod.Post Then
				objHttpWriter = New BinaryWriter(objHttpReq.GetRequestStream)
				objHttpWriter.Write(pbContent)
				objHttpWriter.Close()
			End If

			objHttpRes = CType(objHttpReq.GetResponse, HttpWebResponse)

			If pMethod <> HttpMethod.Head Then
				objHttpReader = New BinaryReader(objHttpRes.GetResponseStream)
				' ContentLength is -1 when the server sends no length, so at most 65535 bytes are
				' read. A declared length of 1 takes the same branch.
				If objHttpRes.ContentLength <= 1 Then
					' Chunked data. No reliable way to read response len.
					intResponseLen = UShort.MaxValue
				ElseIf Me.MaxResponseLen = 0 Then
					intResponseLen = CInt(objHttpRes.ContentLength)
				Else
					' Example: a cap of 1000 and Content-Length 5000 reads 1000 bytes, leaving the
					' rest of the body unread.
					intResponseLen = Math.Min(Me.MaxResponseLen, CInt(objHttpRes.ContentLength))
				End If
				Dim abResponse(intResponseLen - 1) As Byte
				' ReadBytes returns a new array that may be shorter than requested if the stream
				' ends first, so the preallocated array is replaced.
				abResponse = objHttpReader.ReadBytes(intResponseLen)
				objHttpReader.Close()

				objResponse.ResponseData = _BytesToString(abResponse)
				objResponse.ResponseDataBytes = abResponse
			Else
				objResponse.ResponseData = String.Empty
				objResponse.ResponseDataBytes = Nothing
			End If

			objResponse.StatusCode = CType(objHttpRes.StatusCode, Integer)
			objResponse.StatusText = objHttpRes.StatusDescription

			objHttpRes.Close()

			Return objResponse

		Catch WEx As WebException
			' HttpWebRequest raises WebException for 4xx/5xx replies too. StatusCode then holds
			' the numeric WebExceptionStatus (for example ProtocolError or Timeout), not the HTTP
			' status, so it never equals 200 and the retry loop continues.
			objResponse.StatusCode = CType(WEx.Status, Integer)
			objResponse.StatusText = WEx.Message
			If WEx.Status = WebExceptionStatus.Timeout Then
				objResponse.ServerTimeout = True
			End If
			Return objResponse
		Catch newApplicationException As ApplicationException
			' Exceptions other than WebException reach the caller rather than becoming an
			' HttpResponse.
			Throw
		Finally
			If Not objHttpWriter Is Nothing Then
				objHttpWriter.Close()
			End If
			If Not objHttpReader Is Nothing Then
				objHttpReader.Close()
			End If
			If Not objHttpRes Is Nothing Then objHttpRes.Close()
		End Try

	End Function

	Private Shared Function _BytesToString(ByVal pbBytes() As Byte) As String
		Dim objUTF8Encoding As System.Text.UTF8Encoding = New System.Text.UTF8Encoding

		Return objUTF8Encoding.GetString(pbBytes)
	End Function

	''' <summary>
	''' Example: "x" gives "x?b=2", "x?" gives "x?b=2", and "x?a=1" gives "x?a=1&amp;b=2".
	''' </summary>
	Private Shared Function AppendQueryStringParams(ByVal pstrBaseAddress As String, ByVal pstrParams As String) As String

		If pstrBaseAddress.Contains("?") _
		 Then
			If pstrBaseAddress.EndsWith("?", StringComparison.OrdinalIgnoreCase) _
			 Or pstrBaseAddress.EndsWith("&", StringComparison.OrdinalIgnoreCase) _
			 Then
				Return pstrBaseAddress & pstrParams
			Else
				Return pstrBaseAddress & "&" & pstrParams
			End If
		Else
			Return pstrBaseAddress & "?" & pstrParams
		End If

	End Function

	''' <summary>
	''' Example: login "a" and password "b" encode "a:b" as UTF-8 and give "Basic YTpi".
	''' </summary>
	Private Shared Function GetBasicCredentialHeader(ByVal pstrLogin As String, ByVal pstrPassword As String) As String
		Dim oEncoder As UTF8Encoding = New UTF8Encoding
		Dim CredBytes() As Byte
		CredBytes = oEncoder.GetBytes(pstrLogin & ":" & pstrPassword)
		Return "Basic " & Convert.ToBase64String(CredBytes)
	End Function

#End Region

End Class
