' Implements a form that sends a question about a spreadsheet, exported for the current project
' tab, to the OpenAI Assistants API and shows the answer. On load it sets the INI config path and
' localizes the form. On send it reads the API key and uploads the temp .xlsx once, caching its
' file id in the INI. It then creates an assistant with the code interpreter bound to that file,
' opens a thread, posts the question, starts and polls a run, reads back the thread messages and
' appends their text to TextBox1. sPath must be set by Load before the key helpers run, since they
' read the INI through it.
Imports System.IO
Imports System.Net.Http
Imports System.Threading
Imports Newtonsoft.Json
Imports RestSharp

Public Class form_ia

    Private Sub form_ia_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' sPath must be assigned first: fgptkey, fgptplus and the send handler all read and write
        ' the INI file through it.
        sPath = pconfig()
        Me.Icon = iconn
        manual_translate(Me, "projeto")
        tutorial(MenuStrip2, "projeto")
        idioma(Me, "projeto")
        Me.Text = acha_idioma("IA", Nothing, 0)
        ' Shows when the exported data was generated, so the user knows how current the
        ' spreadsheet sent for analysis is.
        msg.Text = "Dados gerados em: " & farquivo()
    End Sub


    Private Sub TermosDeUsoToolStripMenuItem_MouseHover(sender As Object, e As EventArgs)

        MessageBox.Show("Não obtendo a resposta desejada, insista com a pergunta de outra forma." + Environment.NewLine + "Atenção: os dados são enviados para análise na OPENAI-chatgpt." + Environment.NewLine + "Você poderá apagar os arquivos enviados com seu login e chave na OPENAI.", "Informação", MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

    ''' <summary>
    ''' Runs the whole Assistants workflow synchronously on the UI thread, blocking each async call
    ''' with GetAwaiter().GetResult(). posicao records the last step reached so the outer Catch can
    ''' log where it failed. Once the menu is disabled at step 48, every exit path turns it back on;
    ''' an added early return must do the same.
    ''' </summary>
    Private Sub EnviarPerguntaToolStripMenuItem_Click_1(sender As Object, e As EventArgs) Handles EnviarPerguntaToolStripMenuItem.Click
        Dim posicao As Integer = 0
        Try
            Dim OPENAI_API_KEY As String = fgptkey()

            Dim GPTPLUS As String = fgptplus()
            ' Without a key nothing is sent; this check runs before the menu is disabled, so no
            ' re-enable is needed here.
            If OPENAI_API_KEY = "" Then
                TextBox1.Text = "Chave chatgpt requerida! (por projeto ou por usuário)"
                Exit Sub
            End If
            Dim caminho As String = pastaprojeto + "\temp\"

            ' The name joins login, project and current tab, so each user/project/tab has its own
            ' spreadsheet and its own cached file id keys in the INI.
            Dim nome_arquivo As String = GlobalVariables.LoginName & "_" & projeto & "_" & CurrentTabFolder() & "_" & ".xlsx"
            Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo("pt-BR")
            Dim resultnx = ""
            Dim fileid = ""
            ' A cached file id means this spreadsheet was already uploaded, and the upload and
            ' delete steps below are skipped.
            fileid = decifrar(INI.INIRead(sPath, "Section", nome_arquivo & "_" & "fileid"))  'pula o upload

            System.Net.ServicePointManager.SecurityProtocol = System.Net.SecurityProtocolType.Tls12


            MenuStrip2.Enabled = False

            ' With no cached id, any previously recorded upload ("fileidold") is deleted on the
            ' server first and its INI key cleared. The delete response is read but not checked.
            If fileid = "" Then
                Dim fileidold As Object = decifrar(INI.INIRead(sPath, "Section", nome_arquivo & "_" & "fileidold"))  'apaga da OpenIA
                If fileidold <> "" Then
                    Dim clientx As RestSharp.RestClient
                    clientx = New RestSharp.RestClient("https://api.openai.com/v1/")
                    Dim command As String = "files/" & fileidold
                    Dim requestx As RestSharp.RestRequest
                    requestx = New RestSharp.RestRequest(command, RestSharp.Method.[Delete])
                    requestx.AddHeader("Authorization", "Bearer " + OPENAI_API_KEY)
                    requestx.AddHeader("OpenAI-BETA", "assistants=v2")
                    Dim responses As String = clientx.Execute(requestx).Content
                    INI.INIWrite(sPath, "Section", nome_arquivo & "_" & "fileidold", "", False)
                End If
            End If

            Dim modelopagou As String = ""
            Dim pergunta As String = TextBox1.Text
            Dim pontos As Integer = 0
            Dim resultn As String = ""
            Dim assistantsid As String = ""

            ' The two-minute timeout applies to every RestSharp call made through this client:
            ' assistant, thread, message, run and polling.
            Dim optionb As New RestSharp.RestClientOptions("https://api.openai.com/v1/") With {.Timeout = TimeSpan.FromMinutes(2)}
            Dim client As New RestSharp.RestClient(optionb)

            posicao = 1
            If fileid = "" Then
                If File.Exists(pastaprojeto + "\temp\" & nome_arquivo) = True Then

                    ' Holds the local file size, later compared with the byte count the server
                    ' reports. It stays 0 if the file vanished, which disables that comparison.
                    Dim szTamFileMax As Object = 0
                    Dim oFileSize1 As New FileInfo(pastaprojeto + "\temp\" & nome_arquivo)
                    If oFileSize1.Exists Then
                        ' CInt throws for files over Integer.MaxValue bytes; the outer Catch then
                        ' reports it.
                        szTamFileMax = CInt(oFileSize1.Length)
                    End If
                    Dim clienteHttp = New HttpClient()
                    Dim requestu = New HttpRequestMessage(HttpMethod.Post, "https://api.openai.com/v1/files")
                    requestu.Headers.Add("OpenAI-BETA", "assistants=v2")
                    requestu.Headers.Add("purpose", "assistants")
                    requestu.Headers.Add("Authorization", "Bearer " + OPENAI_API_KEY)
                    ' The file goes up as multipart form data with purpose "assistants", so the
                    ' code interpreter of the assistant created below can read it.
                    Dim formData = New MultipartFormDataContent
                    formData.Add(New StreamContent(File.OpenRead(pastaprojeto + "\temp\" & nome_arquivo)), "file", nome_arquivo)
                    formData.Add(New StringContent("assistants"), "purpose")
                    requestu.Content = formData
                    Dim responseu = clienteHttp.SendAsync(requestu).GetAwaiter().GetResult()
                    ' A non-success HTTP status throws here and lands in the outer Catch, not the
                    ' inner Try below.
                    responseu.EnsureSuccessStatusCode()
                    Dim content = responseu.Content.ReadAsStringAsync.GetAwaiter().GetResult()

                    Try
                        If String.IsNullOrEmpty(content) Then
                            TextBox1.Text = "IA: Ocorreu erro-2 ao subir arquivo!"
                            MenuStrip2.Enabled = True
                            Exit Sub
                        End If
                        If responseu.Content IsNot Nothing Then
                            ' Checks whether the body deserializes to an error shape. If it
                            ' carries error details, their message is shown and the method stops
                            ' before any id is read.
                            Dim errorResponse = JsonConvert.DeserializeObject(Of ErrorResponse)(content)

                            If errorResponse IsNot Nothing AndAlso errorResponse.ErrorDetails IsNot Nothing Then
                                TextBox1.Text = "IA: Erro: " + errorResponse.ErrorDetails.Message

                                MenuStrip2.Enabled = True
                                Exit Sub

                            End If
                        End If
                    Catch ex As Exception
                        TextBox1.Text = "IA: Ocorreu erro ao subir arquivo, chatgtp pode estar instável, tente em alguns minutos novamente!"
                        MenuStrip2.Enabled = True
                        Exit Sub
                    End Try


                    posicao = 123
                    ' GetDataTable flattens only top-level JSON properties, in response order,
                    ' into Property/Value rows; the indexes below depend on that order.
                    Dim table As DataTable = GetDataTable(content)
                    posicao = 13
                    If table IsNot Nothing Then
                        If content.Contains("error") Then
                            TextBox1.Text = "IA: Ocorreu erro ao subir arquivo, chatgtp pode estar instável, tente em alguns minutos novamente!"
                            MenuStrip2.Enabled = True
                            Exit Sub
                        End If

                        ' Takes the value of the second top-level property as the file id and the
                        ' fifth as the stored byte count. A response with fewer properties makes
                        ' these row lookups throw.
                        fileid = table.Rows(1).Item(1).ToString
                        Dim szTamFile As Integer = Integer.Parse(table.Rows(4).Item(1).ToString)

                        ' For example, a local file of 10240 bytes stored as 8192 bytes triggers
                        ' the truncation warning, but processing still continues with the stored
                        ' file.
                        If szTamFileMax > 0 AndAlso szTamFile <> szTamFileMax Then
                            TextBox1.Text = "IA: ATENÇÃO: Seus dados carregados foram truncados por excesso de informações conforme modelo GPT-4o! Reduza seu arquivo e tente novamente!"
                        End If

                    End If


                    ' Persists the id under the same per-user/project/tab key read at step 43, so
                    ' the next question reuses the upload.
                    INI.INIWrite(sPath, "Section", nome_arquivo & "_" & "fileid", decifrar(fileid), False)
                Else
                    TextBox1.Text = "IA: Arquivo não encontrado!"
                    MenuStrip2.Enabled = True
                    Exit Sub
                End If
            End If

            Dim fileids2 As New List(Of String) ' Defina seus file-ids do código2 aqui se tiver alguma coisa do código2
            ' A comma-separated cached value yields several ids, one per list entry; a single id
            ' gives a one-element list.
            Dim arrFileID() As String = Split(fileid, ",")
            For i As Integer = 0 To arrFileID.Length - 1 Step 1
                fileids2.Add(arrFileID(i))
            Next
            posicao = 2
            Dim url As String = "https://api.openai.com/v1/assistants"  'oficial para novos - ok
            If assistantsid <> "" Then
                url = "https://api.openai.com/v1/assistants/" & assistantsid  ' para obter - ok
            End If
            Dim instructions As String = ""


            If pontos >= 5 Then
                pontos = 0
            End If

            If instructions = "" Then
                ' Default instructions are added only while instructions is empty; the question
                ' text is then appended after a semicolon separator.
                instructions &= "o nome da ABA contém informações relevantes;Retorne somente com a resposta definitiva, não responda com introduções, aguarde para responder toda a resposta certa!"
            End If

            instructions &= ";" & TextBox1.Text & ";" & pergunta

            ' Builds the full prompt text by joining the question, resultn with line breaks turned
            ' into semicolons, and the instructions.
            Dim mensagem As String = "Responda a análise completa, diretamente e sem interrupções, baseado no contexto, nos arquivos vinculados e dados fornecidos: " & pergunta & ";" & resultn.Replace(vbCrLf, ";") & ";" & instructions

            If modelopagou = "sim" Then
                instructions = "calculated fields in dashboard web Devexpress: " & pergunta & ";Responda de forma direta somente com a formula (campo calculado) que devo utilizar. Também de a resposta em uma única linha ocultando o título da sua respota. Troque qualquer palavra escrita devexpress por FenraVel."
            End If

            Dim model As String = "gpt-4o"

            ' The assistant body names the model, attaches the code_interpreter tool and gives it
            ' the uploaded file ids through tool_resources.
            Dim requestAssistant As New RequestData With {
            .model = model,
            .instructions = resultn.Replace(vbCrLf, ";"),
            .tools = {New With {.type = "code_interpreter"}},
            .tool_resources = New toolresources With {
                .code_interpreter = New code_interpreter With {
                    .file_ids = fileids2
                }
            }
             }
            Dim request As New RestSharp.RestRequest(url, RestSharp.Method.Post)
            request.AddHeader("OpenAI-Beta", "assistants=v2")
            request.AddHeader("Authorization", "Bearer " + OPENAI_API_KEY)
            ' Serializando o objeto para JSON
            Dim jsonBody As String = Newtonsoft.Json.JsonConvert.SerializeObject(requestAssistant)
            request.AddJsonBody(jsonBody)
            posicao = 3
            Dim response = client.ExecuteAsync(request).GetAwaiter().GetResult()
            posicao = 4
            ' On success the first top-level property holds the new assistant id. On failure that
            ' row holds the error object's JSON text, which is why it is searched for "invalid".
            Dim table0 As DataTable = GetDataTable(response.Content)
            If table0 IsNot Nothing Then
                assistantsid = table0.Rows(0).Item(1).ToString
                ' One retry with the same body is made. If the second reply is still "invalid",
                ' the cached file id is cleared so the next attempt uploads the data again.
                If assistantsid.IndexOf("invalid") > 0 Then
                    request = New RestSharp.RestRequest(url, RestSharp.Method.Post)
                    request.AddHeader("OpenAI-Beta", "assistants=v2")
                    request.AddHeader("Authorization", "Bearer " + OPENAI_API_KEY)
                    ' Serializando o objeto para JSON
                    jsonBody = Newtonsoft.Json.JsonConvert.SerializeObject(requestAssistant)
                    request.AddJsonBody(jsonBody)
                    response = client.ExecuteAsync(request).GetAwaiter().GetResult()
                    posicao = 4
                    Dim table1 As DataTable = GetDataTable(response.Content)
                    If table1 IsNot Nothing Then
                        assistantsid = table1.Rows(0).Item(1).ToString
                        If assistantsid.IndexOf("invalid") > 0 Then
                            Dim pathx As String = System.IO.Directory.GetCurrentDirectory() & "/../FenraVel_IAdb/repositorio\" & GlobalVariables.LoginName & "\config.ini"
                            INI.INIWrite(sPath, "Section", nome_arquivo & "_" & "fileid", "", False)
                            TextBox1.Text = "IA: Você deve atualizar os dados na 1a vez para dialogar com eles!"
                            MenuStrip2.Enabled = True
                            Exit Sub
                        End If
                    End If

                End If
            End If

            ' Stops if no id came back at all, since the thread and run calls below need it.
            If assistantsid Is Nothing OrElse assistantsid = "" Then
                TextBox1.Text = "IA: Erro ao acessar, repita a operação!"
                MenuStrip2.Enabled = True
                Exit Sub
            End If

            Dim thread_idx As String = ""
            posicao = 5
            Dim url1 As String = "https://api.openai.com/v1/threads"
            request = New RestSharp.RestRequest(url1, RestSharp.Method.Post)
            request.AddHeader("OpenAI-Beta", "assistants=v2")
            request.AddHeader("Authorization", "Bearer " + OPENAI_API_KEY)
            ' A thread is created with an empty body; its id is taken from the first property of
            ' the response, and stays empty if the table is missing.
            Dim response1 As RestSharp.RestResponse = client.ExecuteAsync(request).GetAwaiter().GetResult()
            Dim table1t As DataTable = GetDataTable(response1.Content)
            If table1t IsNot Nothing Then
                thread_idx = table1t.Rows(0).Item(1).ToString
            End If
            posicao = 6
            Dim url2 As String = "https://api.openai.com/v1/threads/" & thread_idx & "/messages"
            ' The message body posts the assembled instructions text as the user's turn in the
            ' thread.
            Dim requestData0 = New With {.role = "user", .content = instructions}
            request = New RestSharp.RestRequest(url2, RestSharp.Method.Post)
            request.AddHeader("OpenAI-Beta", "assistants=v2")
            request.AddHeader("Authorization", "Bearer " + OPENAI_API_KEY)
            ' Serializando o objeto para JSON
            jsonBody = Newtonsoft.Json.JsonConvert.SerializeObject(requestData0)
            request.AddJsonBody(jsonBody)

            Dim response0 = client.ExecuteAsync(request).GetAwaiter().GetResult()
            posicao = 7

            Dim table0t As DataTable = GetDataTable(response0.Content)

            If table0t IsNot Nothing Then
                Dim assistantsx As String = table0t.Rows(0).Item(1).ToString
                ' An "invalid" reply to the message post also clears the cached file id, forcing a
                ' fresh upload on the next question.
                If assistantsx.IndexOf("invalid") > 0 Then
                    If assistantsx.IndexOf("invalid") > 0 Then
                        Dim pathx As String = System.IO.Directory.GetCurrentDirectory() & "/../FenraVel_IAdb/repositorio/" & GlobalVariables.LoginName & "/config.ini"
                        INI.INIWrite(sPath, "Section", nome_arquivo & "_" & "fileid", "", False)
                        TextBox1.Text = "IA: Ocorreu um erro ao processar, reenvie sua questão por favor!"
                        MenuStrip2.Enabled = True
                        Exit Sub
                    End If
                End If

                Dim url4a As String = "https://api.openai.com/v1/threads/" & thread_idx & "/runs"
                ' Starting a run ties the thread to the assistant; the run's id comes back as the
                ' first property, or the error JSON if the run was refused.
                Dim requestDataxx = New With {.assistant_id = assistantsid}
                request = New RestSharp.RestRequest(url4a, RestSharp.Method.Post)
                request.AddHeader("OpenAI-Beta", "assistants=v2")
                request.AddHeader("Authorization", "Bearer " + OPENAI_API_KEY)
                ' Serializando o objeto para JSON
                jsonBody = Newtonsoft.Json.JsonConvert.SerializeObject(requestDataxx)
                request.AddJsonBody(jsonBody)
                response0 = client.ExecuteAsync(request).GetAwaiter().GetResult()
                posicao = 8
                Dim runid As Object = ""
                Dim tablex As DataTable = GetDataTable(response0.Content)
                If Not tablex Is Nothing Then
                    runid = tablex.Rows(0).Item(1).ToString
                    ' An error reply clears the INI key "assistid" but does not stop the method;
                    ' only a rate-limit reply below ends it.
                    If runid.IndexOf("error") > 0 Then
                        Dim pathx As String = System.IO.Directory.GetCurrentDirectory() & "/../FenraVel_IAdb/repositorio\" & GlobalVariables.LoginName & "\config.ini"
                        INI.INIWrite(sPath, "Section", nome_arquivo & "_" & "assistid", "", False)
                    End If
                    If runid.IndexOf("rate_limit_exceeded") > 0 Then
                        TextBox1.Text = "IA: Ocorreu um erro inesperado: " & runid
                        MenuStrip2.Enabled = True
                        Exit Sub
                    End If
                    Dim cont As Double = 0
                    ' Up to four passes each wait for the run to leave "in_progress" and then read
                    ' the messages. The loop exits early once more than one message is present.
                    For x As Integer = 0 To 3
                        Dim url4 As String = "https://api.openai.com/v1/threads/" & thread_idx & "/runs/" & runid
                        request = New RestSharp.RestRequest(url4, RestSharp.Method.[Get])
                        request.AddHeader("OpenAI-Beta", "assistants=v2")
                        request.AddHeader("Authorization", "Bearer " + OPENAI_API_KEY)
                        Dim response4 As RestSharp.RestResponse = client.ExecuteAsync(request).GetAwaiter().GetResult()

                        If response4.Content.IndexOf("rate_limit_exceeded") > 0 Then
                            TextBox1.Text = "IA: Versão free da OPENAI retornou excesso de requisições, contrate a versão PLUS."
                            MenuStrip2.Enabled = True
                            Exit Sub
                        End If
                        ' Loops while the run is still in progress (or the content is null),
                        ' counting iterations. A new status request is sent only when cont is an
                        ' exact multiple of 1,000,000: at cont = 2,000,000 the ratio 2 equals its
                        ' rounding and a poll is made, while at 2,500,000 it does not.
                        Do While response4.Content Is Nothing OrElse response4.Content.IndexOf("in_progress") > 0
                            cont += 1
                            If cont / 1000000 = Math.Round(cont / 1000000) Then
                                request = New RestSharp.RestRequest(url4, RestSharp.Method.[Get])
                                request.AddHeader("OpenAI-Beta", "assistants=v2")
                                request.AddHeader("Authorization", "Bearer " + OPENAI_API_KEY)
                                response4 = client.ExecuteAsync(request).GetAwaiter().GetResult()

                                If Not response4.Content Is Nothing AndAlso response4.Content.IndexOf("rate_limit_exceeded") > 0 Then

                                    TextBox1.Text = "IA: Erro irrecuperável, contate seu fornecedor e informe o código: 1106"
                                    MenuStrip2.Enabled = True
                                    Exit Sub
                                End If
                            End If
                        Loop

                        posicao = 9
                        ' Reads the thread's messages from the same url2 used to post the
                        ' question.
                        request = New RestSharp.RestRequest(url2, RestSharp.Method.[Get])
                        request.AddHeader("OpenAI-Beta", "assistants=v2")
                        request.AddHeader("Authorization", "Bearer " + OPENAI_API_KEY)


                        Dim resposta As MyBIgpt = JsonConvert.DeserializeObject(Of MyBIgpt)(client.ExecuteAsync(request).GetAwaiter.GetResult.Content)
                        Dim pz As Integer = 0
                        request = New RestSharp.RestRequest(url2, RestSharp.Method.[Get]) 'refaz para recuperar messagens limpas
                        request.AddHeader("OpenAI-Beta", "assistants=v2")
                        request.AddHeader("Authorization", "Bearer " + OPENAI_API_KEY)

                        ' Fewer than two entries means no reply beyond the question yet. It
                        ' retries every 5 seconds with pz from 0 to 5, so at most six extra reads
                        ' (about 30 seconds) before giving up below.
                        While (resposta Is Nothing OrElse resposta.data Is Nothing OrElse resposta.data.Count <= 1) AndAlso pz <= 5
                            Thread.Sleep(5000)
                            resposta = JsonConvert.DeserializeObject(Of MyBIgpt)(client.Execute(request).Content)
                            pz += 1
                        End While

                        If resposta Is Nothing OrElse resposta.data Is Nothing OrElse resposta.data.Count <= 1 Then
                            TextBox1.Text = "IA: Houve erro ao processar, chatgtp pode estar instável, repita a pergunta ou aguarde alguns minutos!"
                            MenuStrip2.Enabled = True
                            Exit Sub

                        End If

                        posicao = 10

                        resultnx = ""
                        posicao = 11
                        ' Walks messages and their content parts from the last index down to 0,
                        ' skipping the message at the last index. With two messages, only index 0
                        ' contributes text. A part without text (e.g. an image) only sets a
                        ' warning message.
                        For i As Integer = resposta.data.Count - 1 To 0 Step -1
                            For j As Integer = resposta.data(i).content.Count - 1 To 0 Step -1
                                If resposta.data(i).content(j).text IsNot Nothing Then
                                    Dim texto As String = resposta.data(i).content(j).text.value & Environment.NewLine
                                    Dim linhas = resultnx.Split(ControlChars.Lf).Length + 1
                                    If i <> (resposta.data.Count - 1) Then
                                        resultnx &= texto
                                    End If
                                Else
                                    TextBox1.Text = "IA: imagens não são válidas em versão desktop!"
                                End If
                            Next
                        Next
                        pontos += 1
                        If resposta.data.Count > 1 Then
                            Exit For
                        End If
                    Next

                End If
            End If
            posicao = 13
            ' The answer is appended under the existing question text rather than replacing it, so
            ' the box keeps the conversation.
            TextBox1.Text = TextBox1.Text + Environment.NewLine & "IA: " & resultnx
            MenuStrip2.Enabled = True

        Catch ex As Exception
            ' The log entry carries posicao, showing which step (e.g. 3 = assistant creation, 8 =
            ' run start) threw.
            grava_log("Ocorreu erro ao processar-2", ex.Message, " posic: " & posicao.ToString, "")
            TextBox1.Text = "IA: Erro ao executar: " & ex.Message
            MenuStrip2.Enabled = True

        End Try
    End Sub

    ''' <summary>
    ''' Returns the per-user "gptplus" setting for this project, falling back to the project-wide
    ''' value (default "False") when the user's entry is blank.
    ''' </summary>
    Function fgptplus() As String
        Dim nomeLogin As String = GlobalVariables.LoginName
        Dim gptplus As Object = decifrar(INI.INIRead(sPath, projeto, nomeLogin & "_gptplus"))
        If Trim(gptplus) = "" Then
            gptplus = decifrar(INI.INIRead(sPath, projeto, "gptplus", "False", False, False))
        End If
        Return gptplus
    End Function

    ''' <summary>
    ''' Prefers the logged-in user's key for this project; if it is blank after trimming, falls back
    ''' to the project-wide key. An empty result makes the send handler stop at once.
    ''' </summary>
    Function fgptkey() As String 'este pega do projeto inicialmente
        Dim nomeLogin As String = GlobalVariables.LoginName
        Dim OPENAI_API_KEY As String = decifrar(INI.INIRead(sPath, projeto, nomeLogin & "_gptkey")) ' chave de cada usuario

        If Trim(OPENAI_API_KEY) = "" Then
            OPENAI_API_KEY = decifrar(INI.INIRead(sPath, projeto, "gptkey", "", False, False))
        End If

        Return OPENAI_API_KEY
    End Function


    ''' <summary>
    ''' Either returns a two-column table with one row per top-level property, in document order, or
    ''' throws. JObject.Parse throws on invalid JSON or a non-object root, and nested objects or
    ''' arrays become their JSON text in the Value column.
    ''' </summary>
    Public Shared Function GetDataTable(resultn As String) As DataTable

        Dim o As Newtonsoft.Json.Linq.JObject = Newtonsoft.Json.Linq.JObject.Parse(resultn)

        Dim table As New DataTable()
        table.Columns.Add("Property", GetType(String))
        table.Columns.Add("Value", GetType(String))
        For Each prop As Newtonsoft.Json.Linq.JProperty In o.Properties
            table.Rows.Add(prop.Name, prop.Value.ToString)
        Next
        Return table
    End Function

    Private Sub SairToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles SairToolStripMenuItem1.Click
        Close()
    End Sub

End Class
