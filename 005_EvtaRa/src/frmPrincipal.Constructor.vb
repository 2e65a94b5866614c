Option Strict Off
Option Explicit On
Imports Microsoft.Win32
Imports System.IO
Imports Microsoft.VisualBasic.Compatibility

Partial Public Class frmPrincipal
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Starts the application and decides, before the main window is used, whether it may run. The
    ''' constructor loads the messages, makes sure the temp folder exists, and reads the language
    ''' and two encoded dates from the registry, writing today's date for either one that is
    ''' missing. It then takes a named mutex so a second copy exits, loads the translation, and
    ''' checks the license file and, for version 2, the trial period. Each failed check shows a
    ''' message and ends the process with End, so the form never opens. Main only runs a new
    ''' instance of this form.
    ''' </summary>
    Dim blnSearch As Boolean = True
    Dim blnView As Boolean = True
    Dim blnAnotation As Boolean = True
    Dim blnPrint As Boolean = True
    Dim cancelou As Boolean = False
    ''' <summary>
    ''' The array has indices 0 to 35. The menu handlers in this class look up entries up to
    ''' msg(35).
    ''' </summary>
    Dim msg(35) As String
    ''' <summary>
    ''' Kept in a shared field so the mutex taken in the constructor is still referenced after the
    ''' constructor returns.
    ''' </summary>
    Private Shared mutexInstancia As System.Threading.Mutex

    <STAThread()> Public Shared Sub Main()
        System.Windows.Forms.Application.Run(New frmPrincipal)
    End Sub

    Public Sub New()
        MyBase.New()

        InitializeComponent()
        ' This runs before any check below, because every failure path shows a msg entry.
        inicializaMensagens()

        ' BaseDirectory ends with a separator, which is why the paths below append "System\Temp"
        ' and "license.lic" directly.
        ProgramPath = AppDomain.CurrentDomain.BaseDirectory
        Dim c As Long
        Dim a, data_aux1, data_aux2, data_aux3, idma, diaa, anoa As String
        Dim nche, nchmd As Long
        Dim licencia As String
        Dim senha As String
        Dim nska As Long
        Dim nsk As String
        Dim ina As Integer
        Dim data_expiracao, data_licencia, data_prestada As Date
        Dim c1 As Integer
        Dim licEVA, licACC As String
        Dim ano, mes, dia, ano1, mes1, dia1 As String
        Dim eval As Integer
        Dim arq1, arqLic As FileInfo
        Dim resp As Integer
        Dim ano_int, mes_int, dia_int As Integer
        Dim diretorio As DirectoryInfo
        diretorio = New DirectoryInfo(ProgramPath & "System\Temp")
        If diretorio.Exists = False Then
            diretorio.Create()
        End If
        Dim Key As RegistryKey
        Dim Key1 As RegistryKey
        Key = Registry.LocalMachine
        ' The key is opened for writing because the EVA and ACC values are created or updated
        ' here.
        Key1 = Key.OpenSubKey("SOFTWARE\\Privilia\EvtaRa\1.3.3", True)
        Idioma = Key1.GetValue("Language")
        licEVA = Key1.GetValue("EVA")
        ' A date is stored as two day characters, then four year characters, then two month
        ' characters, with each character shifted by a fixed offset. The Else branch slices at 0,
        ' 2 and 6 and subtracts the same offsets.
        If licEVA = Nothing Then 'verifique se o período de avaliação já foi iniciado:
            dia = Format(DateTime.Now.Day, "00")
            mes = Format(DateTime.Now.Month, "00")
            ano = Format(DateTime.Now.Year, "0000")

            dia = ChrW(Asc(dia.Chars(0)) + 4) & ChrW(Asc(dia.Chars(1)) + 5)
            mes = ChrW(Asc(mes.Chars(0)) + 2) & ChrW(Asc(mes.Chars(1)) + 3)
            ano = ChrW(Asc(ano.Chars(0))) & ChrW(Asc(ano.Chars(1)) + 1) & _
            ChrW(Asc(ano.Chars(2)) + 4) & ChrW(Asc(ano.Chars(3)) + 5)

            licEVA = dia & ano & mes
            Key1.SetValue("EVA", licEVA)
            ' On first run the trial starts today.
            data_prestada = New DateTime(System.DateTime.Now.Year, System.DateTime.Now.Month, System.DateTime.Now.Day)
        Else
            dia = licEVA.Substring(0, 2)
            mes = licEVA.Substring(6)
            ano = licEVA.Substring(2, 4)

            dia = ChrW(Asc(dia.Chars(0)) - 4) & ChrW(Asc(dia.Chars(1)) - 5)
            mes = ChrW(Asc(mes.Chars(0)) - 2) & ChrW(Asc(mes.Chars(1)) - 3)
            ano = ChrW(Asc(ano.Chars(0))) & ChrW(Asc(ano.Chars(1)) - 1) & _
            ChrW(Asc(ano.Chars(2)) - 4) & ChrW(Asc(ano.Chars(3)) - 5)
            dia_int = CInt(dia)
            mes_int = CInt(mes)
            ano_int = CInt(ano)
            data_prestada = New DateTime(ano_int, mes_int, dia_int)
        End If

        ' The trial lasts 30 days from its start date.
        data_expiracao = data_prestada.AddDays(30)

        licACC = Key1.GetValue("ACC")
        ' ACC holds the most recent recorded run date in the same layout as EVA. Each version-2
        ' start that passes the check writes today into it again.
        If licACC = Nothing Then 'verifique se o período de avaliação já foi iniciado:
            dia = Format(DateTime.Now.Day, "00")
            mes = Format(DateTime.Now.Month, "00")
            ano = Format(DateTime.Now.Year, "0000")

            dia = ChrW(Asc(dia.Chars(0)) + 4) & ChrW(Asc(dia.Chars(1)) + 5)
            mes = ChrW(Asc(mes.Chars(0)) + 2) & ChrW(Asc(mes.Chars(1)) + 3)
            ano = ChrW(Asc(ano.Chars(0))) & ChrW(Asc(ano.Chars(1)) + 1) & _
            ChrW(Asc(ano.Chars(2)) + 4) & ChrW(Asc(ano.Chars(3)) + 5)

            licACC = dia & ano & mes
            Key1.SetValue("ACC", licACC)
            data_licencia = New DateTime(System.DateTime.Now.Year, System.DateTime.Now.Month, System.DateTime.Now.Day)
        Else
            dia = licACC.Substring(0, 2)
            mes = licACC.Substring(6)
            ano = licACC.Substring(2, 4)

            dia = ChrW(Asc(dia.Chars(0)) - 4) & ChrW(Asc(dia.Chars(1)) - 5)
            mes = ChrW(Asc(mes.Chars(0)) - 2) & ChrW(Asc(mes.Chars(1)) - 3)
            ano = ChrW(Asc(ano.Chars(0))) & ChrW(Asc(ano.Chars(1)) - 1) & _
            ChrW(Asc(ano.Chars(2)) - 4) & ChrW(Asc(ano.Chars(3)) - 5)
            dia_int = CInt(dia)
            mes_int = CInt(mes)
            ano_int = CInt(ano)
            data_licencia = New DateTime(ano_int, mes_int, dia_int)
        End If

        'verifica se o aplicativo já está carregado e bloqueia mais de uma instância do mesmo executar na maquina:
        Dim bMutexOwner As Boolean = True
        Dim oMutex As System.Threading.Mutex = Nothing
        Dim sMutexName As String = "SINGLE_INSTANCE_APP_MUTEX"
        oMutex = New System.Threading.Mutex(False, sMutexName)
        ' A zero timeout tries once without waiting. False means another process already holds
        ' this named mutex.
        bMutexOwner = oMutex.WaitOne(0, False)
        If Not bMutexOwner Then
            oMutex.Close()
            oMutex = Nothing
            MsgBox(msg(1))
            End
        End If
        mutexInstancia = oMutex

        'carrega o idioma escolhido:
        traduz()
        Dim n_line As Integer
        n_line = 1
        If File.Exists(ProgramPath & "license.lic") Then
            Dim objReader As New System.IO.StreamReader(ProgramPath & "license.lic", True)

            Dim conta As Integer = 0
            ' The loop reads three lines, so licencia keeps the third one. The next five lines are
            ' read in fixed order as password, user, company and two address lines.
            Do While conta <= 2
                licencia = objReader.ReadLine 'é a licença do programa
                conta = conta + 1
            Loop
            senha = objReader.ReadLine
            usuario = objReader.ReadLine
            empresa = objReader.ReadLine
            endereco = objReader.ReadLine
            endereco2 = objReader.ReadLine
            objReader.Close()
            objReader = Nothing

            ' Password characters 4 to 9 and character 10 are converted to numbers. Everything
            ' from index 11 on is the check value. CLng runs before the version test, so a
            ' non-numeric slice throws here.
            data_aux1 = senha.Substring(4, 6)
            data_aux2 = senha.Substring(10, 1)

            idma = senha.Substring(11)
            nche = CLng(data_aux2)
            nchmd = CLng(data_aux1)
            ' Character 10 is both part of the check and the version, which must be 0, 1 or 2.
            If data_aux2 = "0" Or data_aux2 = "1" Or data_aux2 = "2" Then
                versao = CInt(data_aux2)

                Dim i As Integer
                ' Adds the character codes of the first five characters of the user name, so that
                ' line needs at least five characters.
                For i = 0 To 4
                    c = c + Asc(usuario.Chars(i))
                Next i

                ' The expected value combines the name sum with both numeric slices. The text from
                ' index 11 must equal its decimal string exactly.
                nska = c * (nche + 1) * nchmd * 4
                nsk = CStr(nska)
                If idma = nsk Then
                    ' Only version 2 is time-limited. Versions 0 and 1 go straight to the splash
                    ' screen.
                    If versao = 2 Then 'verificação da versão:
                        ' If the clock reads earlier than the last recorded run date, the program
                        ' refuses to start.
                        If DateTime.Now < data_licencia Then
                            MsgBox(msg(25), MsgBoxStyle.DefaultButton1, Nothing)
                            End
                        End If
                        If DateTime.Now >= data_expiracao Then
                            Dim prompt_buy As New frmBuy
                            prompt_buy.lbText.Text = msg(26) & data_expiracao.Day & "/" & data_expiracao.Month & "/" & data_expiracao.Year
                            prompt_buy.ShowDialog()
                            End
                        Else
                            Dim time_ex As TimeSpan
                            time_ex = data_expiracao.Subtract(DateTime.Now)
                            ' TimeSpan.Days truncates, so less than 24 hours remaining gives 0 and
                            ' the last-day message.
                            If time_ex.Days = 0 Then
                                Dim prompt_buy As New frmBuy
                                prompt_buy.lbText.Text = msg(29)
                                prompt_buy.ShowDialog()
                            Else
                                Dim prompt_buy As New frmBuy
                                prompt_buy.lbText.Text = msg(27) & time_ex.Days & msg(28)
                                prompt_buy.ShowDialog()
                            End If
                            ' Today's date is encoded again and saved as ACC, so the next start
                            ' compares against this run.
                            dia = Format(DateTime.Now.Day, "00")
                            mes = Format(DateTime.Now.Month, "00")
                            ano = Format(DateTime.Now.Year, "0000")

                            dia = ChrW(Asc(dia.Chars(0)) + 4) & ChrW(Asc(dia.Chars(1)) + 5)
                            mes = ChrW(Asc(mes.Chars(0)) + 2) & ChrW(Asc(mes.Chars(1)) + 3)
                            ano = ChrW(Asc(ano.Chars(0))) & ChrW(Asc(ano.Chars(1)) + 1) & _
                            ChrW(Asc(ano.Chars(2)) + 4) & ChrW(Asc(ano.Chars(3)) + 5)

                            licACC = dia & ano & mes
                            Key1.SetValue("ACC", licACC)
                        End If
                    End If
                    ' The splash screen is reached only when every check for this version has
                    ' passed.
                    Dim splash As New frmSplash
                    splash.ShowDialog()
                    splash = Nothing
                Else
                    MsgBox(msg(2), MsgBoxStyle.DefaultButton1, Nothing)
                    End
                End If
            Else
                MsgBox(msg(2), MsgBoxStyle.DefaultButton1, Nothing)
                End
            End If
        Else
            MsgBox(msg(3), MsgBoxStyle.DefaultButton1, Nothing)
            End
        End If
    End Sub

    ''' <summary>
    ''' Releases the designer components before the base form disposes itself.
    ''' </summary>
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
