Imports System.Windows.Forms.DataVisualization
Imports System.Runtime.InteropServices.Marshal
Imports System.Runtime.InteropServices
Imports System.Globalization
Imports System.Web
Imports CefSharp
Imports System.Net
Imports HtmlAgilityPack
Imports System.IO
Imports System.IO.Compression
Imports System.Threading
Imports KellermanSoftware.NetEmailValidation
Imports System.Xml 'to get different methods of serialization 
Imports System.Text.RegularExpressions
Imports Telerik.WinControls

Namespace ZalveNo
Partial Module Module1

	''' <summary>
	''' Shows the captcha page and blocks the caller until the window is dismissed, then returns the
	''' page source it held. When SkipAllCaptchaRequests is set, nothing is shown and the result is
	''' Nothing.
	''' </summary>
	Public Function ShowCaptcha(ByVal sURL As String, Optional sShowHidden As Boolean = False, Optional ByVal sUserAgent As String = "Mozilla/5.0 (Windows NT 10.0; WOW64) AppleWebKit/537.36 (KHTML, like Gecko) Chrome/63.0.3239.132 Safari/537.36", Optional ByVal sDomain As String = "", Optional ByVal Proxy As System.Net.WebProxy = Nothing) As String

		If Not EESettings.OtherSettings.SkipAllCaptchaRequests Then

			Dim sL As New frmCaptcha
			sL._Proxy = Proxy
			sL.Show(frmMain)

			' When sShowHidden is True the window keeps whatever state Show left it in; otherwise
			' it is forced to Normal.
			If Not sShowHidden Then
				sL.WindowState = FormWindowState.Normal
			End If

			sL.GoURL(sURL, sUserAgent, sDomain)

			' DoEvents keeps the UI responsive while waiting. Do...Loop While tests after the
			' first pass, so the body runs at least once even if the flag is already False.
			Do
				System.Windows.Forms.Application.DoEvents()
			Loop While frmCaptchaVisible

			Return sL._PageSource

		End If

	End Function

	Public Function GetDomainwithSchemeFromURL(sText As String) As String
		Try
			Dim z As New Uri(sText)
			GetDomainwithSchemeFromURL = z.Scheme & "://" & z.Host
		Catch
		End Try
	End Function

	''' <summary>
	''' Same parsing as GetDomainwithSchemeFromURL but without the scheme; invalid input also gives
	''' Nothing.
	''' </summary>
	Public Function GetDomainOnlyFromURL(sText As String) As String
		Try
			Dim z As New Uri(sText)
			GetDomainOnlyFromURL = z.Host
		Catch
		End Try
	End Function

	''' <summary>
	''' The index comes back as a string converted from the integer. Several start/next/page types
	''' share one icon, and any type not listed falls to 11.
	''' </summary>
	Public Function ImageIndexByType(sType As TOQ_Types) As String
		Select Case sType
			Case TOQ_Types.TypeYelpStart, TOQ_Types.TypeYelpNext
				ImageIndexByType = 0
			Case TOQ_Types.TypeSEAOL
				ImageIndexByType = 5
			Case TOQ_Types.TypeSEASK
				ImageIndexByType = 4
			Case TOQ_Types.TypeSEBing
				ImageIndexByType = 6
			Case TOQ_Types.TypeSEGoogle
				ImageIndexByType = 7
			Case TOQ_Types.TypeSEYahoo
				ImageIndexByType = 8
			Case TOQ_Types.TypeSEBaidu
				ImageIndexByType = 12
			Case TOQ_Types.TypeSEMailRu
				ImageIndexByType = 15
			Case TOQ_Types.TypeSERambler
				ImageIndexByType = 13
			Case TOQ_Types.TypeSEYandex
				ImageIndexByType = 14

			Case TOQ_Types.TypeFBStart, TOQ_Types.TypeFBNext, TOQ_Types.TypeFBPage
				ImageIndexByType = 16
			Case TOQ_Types.TypeTWStart, TOQ_Types.TypeTWNext, TOQ_Types.TypeTWPage
				ImageIndexByType = 17

			Case Else
				ImageIndexByType = 11
		End Select
	End Function


	''' <summary>
	''' Reverse of ImageIndexByType. Shared icons map back to a single type: 0 to YelpNext, 16 to
	''' FBNext, 17 to TWNext. An index not listed returns the enum's zero value.
	''' </summary>
	Public Function TypeByImageIndex(sImageKeyIndex As Integer) As TOQ_Types
		Select Case sImageKeyIndex
			Case 0
				TypeByImageIndex = TOQ_Types.TypeYelpNext
			Case 5
				TypeByImageIndex = TOQ_Types.TypeSEAOL
			Case 4
				TypeByImageIndex = TOQ_Types.TypeSEASK
			Case 6
				TypeByImageIndex = TOQ_Types.TypeSEBing
			Case 7
				TypeByImageIndex = TOQ_Types.TypeSEGoogle
			Case 8
				TypeByImageIndex = TOQ_Types.TypeSEYahoo
			Case 12
				TypeByImageIndex = TOQ_Types.TypeSEBaidu
			Case 15
				TypeByImageIndex = TOQ_Types.TypeSEMailRu
			Case 13
				TypeByImageIndex = TOQ_Types.TypeSERambler
			Case 14
				TypeByImageIndex = TOQ_Types.TypeSEYandex

			Case 16
				TypeByImageIndex = TOQ_Types.TypeFBNext
			Case 17
				TypeByImageIndex = TOQ_Types.TypeTWNext

			Case 11
				TypeByImageIndex = TOQ_Types.typeElse
		End Select
	End Function

	Public Function structToXML(ByVal obj As Object) As String

	End Function

	''' <summary>
	''' The caller must cast the result to the type passed in.
	''' </summary>
	Public Function XMLToStruct(ByVal xstring As String, ByVal type As System.Type) As Object
		Dim sR As New StringReader(xstring)
		Dim xReaderSetting As New XmlReaderSettings
		' With CheckCharacters off, the reader does not reject characters that are illegal in XML.
		xReaderSetting.CheckCharacters = False
		Dim xR As XmlReader = XmlReader.Create(sR, xReaderSetting)
		' Moves the reader onto the first node before Deserialize takes over.
		xR.Read()
		Dim s As New Serialization.XmlSerializer(type)
		Return s.Deserialize(xR)
	End Function

	''' <summary>
	''' Keeps only the characters XmlConvert.IsXmlChar accepts, in their original order.
	''' </summary>
	Private Function RemoveInvalidXmlChars(ByVal text As String) As String
		Dim validXmlChars = text.Where(Function(ch) XmlConvert.IsXmlChar(ch)).ToArray
		Return New String(validXmlChars)
	End Function

	Public Sub VisitZalveNo(ByVal URLType As _URLType)

		Dim AddressU As String
		' InstalledUICulture is the operating system's install language, not the current user's UI
		' language or the thread culture.
		Dim localeF As String = System.Globalization.CultureInfo.InstalledUICulture.TwoLetterISOLanguageName

		Select Case URLType
			Case _URLType.MainPage
				' Only "ru", "fr" and "de" get a language folder; every other two-letter code uses
				' the root site.
				Select Case localeF
					Case "ru"
						AddressU = "https://www.mailscout.example/ru/"
					Case "fr"
						AddressU = "https://www.mailscout.example/fr/"
					Case "de"
						AddressU = "https://www.mailscout.example/de/"
					Case Else
						AddressU = "https://www.mailscout.example/"
				End Select
			Case _URLType.PurchasePage
				Select Case localeF
					Case "ru"
						AddressU = "https://www.mailscout.example/ru/pricing.htm"
					Case "fr"
						AddressU = "https://www.mailscout.example/fr/pricing.htm"
					Case "de"
						AddressU = "https://www.mailscout.example/de/pricing.htm"
					Case Else
						AddressU = "https://www.mailscout.example/pricing.htm"
				End Select
			Case _URLType.SupportPage
				Select Case localeF
					Case "ru"
						AddressU = "https://www.mailscout.example/ru/support.htm"
					Case "fr"
						AddressU = "https://www.mailscout.example/fr/support.htm"
					Case "de"
						AddressU = "https://www.mailscout.example/de/support.htm"
					Case Else
						AddressU = "https://www.mailscout.example/support.htm"
				End Select
		End Select

		' Passing a URL to Process.Start opens it in the default browser. Without one the error
		' and the address are shown.
		Try
			System.Diagnostics.Process.Start(AddressU)
		Catch ex As Exception
			MsgBox(ex.Message & vbCrLf & AddressU, MsgBoxStyle.Exclamation)
		End Try

	End Sub

	Public Sub UnhandledExceptionHandler(sender As Object, args As UnhandledExceptionEventArgs)
		' Only the message is shown; the stack trace is not kept anywhere here.
		MessageBox.Show(DirectCast(args.ExceptionObject, Exception).Message)
	End Sub

	Public Sub HandleFormException(sender As Object, args As System.Threading.ThreadExceptionEventArgs)
		MessageBox.Show(args.Exception.Message)
	End Sub

	''' <summary>
	''' Returns the first phone number found, or Nothing when nothing matches or any error is
	''' thrown, such as a malformed pattern.
	''' </summary>
	Public Function GetPhone(ByVal sText As String) As String
		Try
			Dim m As MatchCollection
			Dim sFoundPhone As String
			Dim sRE As String

			' The setting holds several patterns separated by ";". For example "p1;;p2" yields
			' "p1", "" and "p2", and the empty entry is skipped below.
			Dim OList() As String = Split(EESettings.OtherSettings.ExtractPhonesRegExp, ";")

			Dim f As Long
			For f = 0 To UBound(OList)
				If OList(f) <> "" Then
					sRE = OList(f)
					' Patterns are tried in their listed order, case-insensitively, and an earlier
					' pattern's match always wins.
					Dim myRegex As New Regex(sRE, RegexOptions.IgnoreCase)
					m = myRegex.Matches(sText)

					For I = 0 To m.Count - 1
						sFoundPhone = Trim(m(I).Value)
						If sFoundPhone <> "" Then
							' A match counts only if FormatPhone2 turns it into a non-empty
							' string; otherwise the next match is tried.
							sFoundPhone = FormatPhone2((sFoundPhone))
							If sFoundPhone <> "" Then
								Return sFoundPhone
							End If

						End If
					Next
					m = Nothing
				End If
			Next

		Catch

		End Try

	End Function

	''' <summary>
	''' Returns the unique addresses joined with commas, "" when none are found, or Nothing when an
	''' exception is swallowed.
	''' </summary>
	Public Function GetEmails(ByVal sText As String) As String

		Try
			Const MaxBeforeSymbols As Long = 30
			Const MaxAfterSymbols As Long = 20
			Dim f As Integer
			Dim AtPosition1 As Integer
			Dim sc As Char
			Dim uname As String
			Dim udomain As String
			Dim i As Object
			Dim s As Object
			Dim sAllowed As String
			Dim sTemp As String


			Dim sResult As New List(Of String)


			For Each RE In Split(EESettings.OtherSettings.DotReplacements, " ")
				If RE <> "" Then
					sTemp = Replace(sText, RE, ".", , , CompareMethod.Text)
				End If
			Next

			For Each RE In Split(EESettings.OtherSettings.DotReplacements, " ")
				If RE <> "" Then

					sTemp = Replace(sText, RE, ".", , , CompareMethod.Text)

				End If
			Next

			' Lowercase letters, digits, "-", "_" and "." are the only characters allowed in an
			' address; every scanned character is lowercased with the invariant culture before
			' this test.
			sAllowed = "0123456789QWERTYUIOPASDFGHJKLZXCVBNM-_.".ToLower(System.Globalization.CultureInfo.InvariantCulture)

			f = 1
			While True
				If StopButtonPressed Then Exit While

				uname = ""
				udomain = ""
				' InStr is 1-based and returns 0 once no "@" remains at or after position f.
				AtPosition1 = InStr(f, sText, "@", CompareMethod.Text)
				If AtPosition1 = 0 Then
					'none found
					Exit While
				Else
					'email address detected
					'go left
					For i = AtPosition1 - 1 To IIf(AtPosition1 - MaxBeforeSymbols > 0, AtPosition1 - MaxBeforeSymbols, 1) Step -1
						sc = Mid(sText, CInt(i), 1).ToLower(System.Globalization.CultureInfo.InvariantCulture)
						If InStr(sAllowed, sc, CompareMethod.Text) > 0 Then
							uname = sc & uname
						Else
							Exit For
						End If
					Next
					'go right
					For s = AtPosition1 + 1 To IIf(Len(sText) - AtPosition1 - MaxAfterSymbols > 0, AtPosition1 + MaxAfterSymbols, Len(sText)) Step 1
						sc = Mid(sText, CInt(s), 1).ToLower(System.Globalization.CultureInfo.InvariantCulture)
						If InStr(sAllowed, sc, CompareMethod.Text) > 0 Then
							udomain = udomain & sc
						Else
							Exit For
						End If
					Next
					'got email
					If uname <> "" And udomain <> "" Then
						If Not udomain.Contains(".") Then GoTo NextAt
						If Len(uname) < 2 Then
							GoTo NextAt
						End If
						If Len(udomain) < 3 Then
							GoTo NextAt

						End If
						sTemp = (uname & "@" & udomain).ToLower(System.Globalization.CultureInfo.InvariantCulture)
						' An address is kept only if IsValidEmail accepts it and
						' CheckEmailExtensions returns False; a True result means the address is
						' skipped.
						If IsValidEmail(sTemp) Then
							If CheckEmailExtensions(sTemp) Then
								'skip
							Else
								If Not sResult.Contains(sTemp) Then
									sResult.Add(sTemp)
								End If
							End If

						End If
					End If

					' Resumes the search just after this "@", so every "@" is visited once; a
					' candidate that fails a check comes here too.
NextAt:
					f = AtPosition1 + 1
				End If
			End While

			If sResult.Count = 0 Then
				GetEmails = ""
				Exit Function
			Else
				GetEmails = Join(sResult.ToArray(), ",")
			End If


		Catch

		End Try


	End Function

	''' <summary>
	''' Adds each new address to FoundEmails with an empty name and 0. As in GetEmails, a candidate
	''' that fails a check is skipped and scanning goes on. The result is True only if at least one
	''' progress report was sent.
	''' </summary>
	Private Function GetEmailsPlain(ByRef FoundEmails As List(Of EmailAndName), ByVal sText As String, sGuid As String)

		Const MaxBeforeSymbols As Long = 30
		Const MaxAfterSymbols As Long = 20
		Dim f As Long
		Dim AtPosition1 As Long
		Dim sc As Char
		Dim uname As String
		Dim udomain As String
		Dim i As Object
		Dim s As Object
		Dim sAllowed As String
		Dim sTemp As String
		Dim blCounter As Long = 0
		Dim blSent As Boolean = False
		Dim LoopN As Integer = 0

		sAllowed = "0123456789QWERTYUIOPASDFGHJKLZXCVBNM-_.".ToLower(System.Globalization.CultureInfo.InvariantCulture)

		f = 1
		While True
			LoopN = LoopN + 1
			' After every 100 passes the thread sleeps for half a second.
			If LoopN > 100 Then
				LoopN = 0
				Thread.Sleep(500)
			End If
			If StopButtonPressed Then Exit While
			blCounter = blCounter + 1

			uname = ""
			udomain = ""
			AtPosition1 = InStr(f, sText, "@", CompareMethod.Text)
			If AtPosition1 = 0 Then
				'none found
				Exit While
			Else
				'email address detected
				'go left
				For i = AtPosition1 - 1 To IIf(AtPosition1 - MaxBeforeSymbols > 0, AtPosition1 - MaxBeforeSymbols, 1) Step -1
					sc = Mid(sText, CInt(i), 1).ToLower(System.Globalization.CultureInfo.InvariantCulture)
					If InStr(sAllowed, sc, CompareMethod.Text) > 0 Then
						uname = sc & uname
					Else
						Exit For
					End If
				Next
				'go right
				For s = AtPosition1 + 1 To IIf(Len(sText) - AtPosition1 - MaxAfterSymbols > 0, AtPosition1 + MaxAfterSymbols, Len(sText)) Step 1
					sc = Mid(sText, CInt(s), 1).ToLower(System.Globalization.CultureInfo.InvariantCulture)
					If InStr(sAllowed, sc, CompareMethod.Text) > 0 Then
						udomain = udomain & sc
					Else
						Exit For
					End If
				Next
				'got email
				If uname <> "" And udomain <> "" Then
					' Same acceptance rules as GetEmails: the domain needs a dot and at least 3
					' characters, and the name at least 2.
					If udomain.Contains(".") Then
						If Len(uname) >= 2 Then
							If Len(udomain) >= 3 Then
								sTemp = (uname & "@" & udomain).ToLower(System.Globalization.CultureInfo.InvariantCulture)
								' Duplicates are detected by comparing the Email field of the
								' entries already in the list.
								If FoundEmails.Find(Function(obj As EmailAndName) obj.Email = sTemp) Is Nothing Then
									FoundEmails.Add(New EmailAndName(sTemp, "", 0))
								End If

							End If
						End If
					End If
					If StopButtonPressed Then
						Exit While
					End If
				End If



				f = AtPosition1 + 1

			End If

			' After every 1000 passes a progress percentage is reported. For example, with f at
			' 2500 in a 10000-character text, p is Int(25) = 25.
			If blCounter >= 1000 Then
				blCounter = 0

				Dim p As Double = Int(f * 100 / Len(sText))

				' With an empty sGuid no report is sent, so the function returns False.
				If sGuid <> "" Then

					ReportEmailSearchPercent(sGuid, LCL(308) & " " & p & "% " & LCL(309))

					blSent = True
				End If

			End If
		End While

		GetEmailsPlain = blSent

	End Function

End Module
End Namespace
