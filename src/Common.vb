Option Explicit On 
Imports System.Xml

Module Common
    ''' <summary>
    ''' Win32 ShellExecute is imported through its ANSI entry point, so the string arguments are
    ''' marshalled as ANSI text. A null operation then selects the file's default verb.
    ''' </summary>
    Declare Function ShellExecute Lib "shell32.dll" Alias "ShellExecuteA" (ByVal hwnd As IntPtr, ByVal lpOperation As String, ByVal lpFile As String, ByVal lpParameters As String, ByVal lpDirectory As String, ByVal nShowCmd As Integer) As IntPtr

    ''' <summary>
    ''' Opens URL, which can be a web address or a file path, with whatever program the shell
    ''' associates with it. It returns the shell's result handle converted to Long.
    ''' </summary>
    Function HyperJump(ByVal URL As String) As Long
        ' The zero hwnd gives the launched program no owner window, and the null operation uses
        ' the default verb. The 1 asks for a normally shown window, and no parameters or working
        ' directory are passed.
        HyperJump = ShellExecute(IntPtr.Zero, vbNullString, URL, vbNullString, vbNullString, 1)
    End Function

    ''' <summary>
    ''' Moves each character across the 128 boundary, so applying the function twice restores the
    ''' input. For example, "A" has code 65 and becomes Chr(193), and 193 - 128 gives 65 again. Text
    ''' is received ByVal, so only the returned string changes.
    ''' </summary>
    Public Function fnCrypt(ByVal Text As String) As String
        ' Holds the numeric code as text between the Asc arithmetic and the Chr call. This local
        ' hides the module-level strChar of the same name.
        Dim strChar As String = ""
        Dim intI As Integer = 0
        ' Mid and Len are 1-based, so the loop runs from the first character to the last. An empty
        ' Text skips the loop and comes back unchanged.
        For intI = 1 To Len(Text)
            If Asc(Mid(Text, intI, 1)) < 128 Then
                ' A space, code 32, becomes code 160; running the function again subtracts 128 and
                ' gives 32 back.
                strChar = Asc(Mid(Text, intI, 1)) + 128    'Adds 128 if output < 128
            ElseIf Asc(Mid(Text, intI, 1)) > 128 Then
                ' Code 200 becomes 72, the letter H, and a second pass adds the 128 back.
                strChar = Asc(Mid(Text, intI, 1)) - 128    'Reduce 128 if output > 128
            End If
            ' The Mid$ statement overwrites just this one character in place. Chr turns the stored
            ' code text back into a character of the current ANSI code page, so the length of Text
            ' stays the same.
            Mid$(Text, intI, 1) = Chr(strChar)
        Next
        ' Returns the shifted copy built up in the parameter.
        Return Text
    End Function

    ''' <summary>
    ''' Module-level XML state: a DataSet, a reader, a writer and the file name in strFile. All are
    ''' public, so any code in the project can reach them.
    ''' </summary>
    Public dsXml As DataSet
    Public xmlRead As XmlTextReader
    Public xmlWrite As XmlTextWriter
    Public strFile As String

    Public OldHeight As Integer
    Public Buf, strTestoOut, strChar As String
    Public A, N, intI, intN, intAzione As Integer

    ''' <summary>
    ''' Folder of the running executable, taken from the file path of the assembly's first module.
    ''' sMasterFile below is built from this value. That works because module fields are initialized
    ''' in declaration order.
    ''' </summary>
    Public sStartupPath As String = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly.GetModules()(0).FullyQualifiedName)

    ' Master Password
    Public sMasterFile As String = sStartupPath + "\master.dat"
    Public sMasterPsw As String = ""
    ''' <summary>
    ''' Uppercase three-letter code of the parent culture's language, so regional cultures collapse
    ''' to their language. For example, "it-IT" has parent "it", which gives "ITA". A neutral
    ''' culture has the invariant culture as parent, which yields "IVL". The result is in the
    ''' uppercase form that fnCaricaLingua compares against.
    ''' </summary>
    Public sSysLingua As String = System.Globalization.CultureInfo.CurrentCulture.Parent.ThreeLetterISOLanguageName.ToUpper
    ' per controllare se il programma è aperto da dio:
    Public bOwner As Boolean = False

End Module

Module Lingua
    ''' <summary>
    ''' Returns the interface text for element number iElemento in language sLingua. Elements 1-3
    ''' are the master password title, the not-found message and the prompt; 4-5 are login and exit;
    ''' 6-9 are the identifier and three code labels. Elements 10-15 are actions and menu entries,
    ''' 16-19 are confirmation messages, and 20 is the licence text.
    ''' </summary>
    Public Function fnCaricaLingua(ByVal sLingua As String, ByVal iElemento As Integer) As String
        ' Fallback returned when iElemento is outside 1 to 20, because no branch then assigns
        ' sTradotta. Both language branches share this fallback.
        Dim sTradotta As String = "错误   "

        ' Under the default binary comparison, only the exact string "ITA" selects Italian. Every
        ' other code, including "ita" or "IVL", falls to Case Else.
        Select Case sLingua
            Case "ITA"
                If iElemento = 1 Then
                    sTradotta = "Master Password"
                ElseIf iElemento = 2 Then
                    sTradotta = "Master Password NON trovata"
                ElseIf iElemento = 3 Then
                    sTradotta = "Per garantire una protezione dei dati inserisci la password." & vbNewLine & _
                    "Verrà richiesta ad ogni accesso al programma." & vbNewLine & vbNewLine & _
                    "Potrai cambiarla in seguito cliccando sul menù Reset MasterPsw."
                ElseIf iElemento = 4 Then
                    sTradotta = "Accedi"
                ElseIf iElemento = 5 Then
                    sTradotta = "Esci"
                ElseIf iElemento = 6 Then
                    sTradotta = "Identificativo"
                ElseIf iElemento = 7 Then
                    sTradotta = "Codice #1"
                ElseIf iElemento = 8 Then
                    sTradotta = "Codice #2"
                ElseIf iElemento = 9 Then
                    sTradotta = "Codice #3"
                ElseIf iElemento = 10 Then
                    sTradotta = "Inserire"
                ElseIf iElemento = 11 Then
                    sTradotta = "Rimuovere"
                ElseIf iElemento = 12 Then
                    sTradotta = "Riepilogo"
                ElseIf iElemento = 13 Then
                    sTradotta = "Info"
                ElseIf iElemento = 14 Then
                    sTradotta = "Dati Esistenti"
                ElseIf iElemento = 15 Then
                    sTradotta = "Reset MasterPsw"
                ElseIf iElemento = 16 Then
                    sTradotta = "L'identificativo immesso per l'archivio è già esistente." & vbNewLine & _
                    "Sovrascrivere i dati esistenti?"
                ElseIf iElemento = 17 Then
                    sTradotta = "Procedere?"
                ElseIf iElemento = 18 Then
                    sTradotta = "Per procedere compilare i campi richiesti"
                ElseIf iElemento = 19 Then
                    sTradotta = "Il programma verrà ora chiuso." & vbNewLine & _
                    "Procedere?"
                ElseIf iElemento = 20 Then
                    sTradotta = "Si concede all'utente una licenza non esclusiva per l'uso del software costituito dalle informazioni contenute sul CD-ROM ed eventuale documentazione allegata." & vbNewLine & vbNewLine & _
                    "La presente licenza non potrà essere ceduta, sublicenziata oppure trasferita dall'utente a terzi." & vbNewLine & vbNewLine & _
                    "Il software è tutelato dalla legge sul Diritto d'autore, D.L. n. 518 del 29/12/92 e successive modifiche. L'utente non acquisisce alcun titolo oppure diritto sul software oltre alla licenza d'uso e può essere ritenuto direttamente responsabile per atti concernenti l'uso del software, compiuti direttamente oppure tramite terzi, non consentiti dalla presente licenza." & vbNewLine & vbNewLine & _
                    "La presente licenza ha durata illimitata. Viene garantita l'assistenza e, ad esclusivo giudizio dell'autore, l'invio di aggiornamenti dovuti a migliorie del programma. Tali aggiornamenti si intendono a pagamento e sono facoltativi per l'utente. L'autore si riserva di prestare assistenza solo agli utenti aggiornati all'ultima versione rilasciata." & vbNewLine & vbNewLine & _
                    "Il programma è garantito esente da errori, che ove presenti saranno prontamente rimossi dall'autore. Ogni altra garanzia, inclusa garanzia di adeguatezza a particolari scopi, è espressamente esclusa. In nessun caso l'autore potrà essere ritenuto responsabile per danni indiretti e la responsabilità sarà limitata al rimborso del prezzo pagato dall'utente per il software." & vbNewLine & vbNewLine & _
                    "In caso di inadempienza alla presente, la licenza potrà essere risolta con effetto immediato dall'autore tramite comunicazione scritta all'utente."

                End If
            ' The Case Else texts are Chinese and carry trailing spaces. These are returned
            ' unchanged, so callers get padded strings, unlike the Italian ones.
            Case Else
                If iElemento = 1 Then
                    sTradotta = "管理员密码          "
                ElseIf iElemento = 2 Then
                    sTradotta = "未找到管理员密码                 "
                ElseIf iElemento = 3 Then
                    sTradotta = "要确保数据保护,请输入你的密码.                              " & vbNewLine & _
                    "任何程序的访问将需要输入密码.                               " & vbNewLine & vbNewLine & _
                    "你可以在点击重置MasterPsw按钮后更改密码.                                   "
                ElseIf iElemento = 4 Then
                    sTradotta = "登录   "
                ElseIf iElemento = 5 Then
                    sTradotta = "退出  "
                ElseIf iElemento = 6 Then
                    sTradotta = "Id"
                ElseIf iElemento = 7 Then
                    sTradotta = "代码 #1  "
                ElseIf iElemento = 8 Then
                    sTradotta = "代码 #2  "
                ElseIf iElemento = 9 Then
                    sTradotta = "代码 #3  "
                ElseIf iElemento = 10 Then
                    sTradotta = "添加 "
                ElseIf iElemento = 11 Then
                    sTradotta = "移除    "
                ElseIf iElemento = 12 Then
                    sTradotta = "概要     "
                ElseIf iElemento = 13 Then
                    sTradotta = "关于   "
                ElseIf iElemento = 14 Then
                    sTradotta = "现有数据         "
                ElseIf iElemento = 15 Then
                    sTradotta = "重置MasterPsw    "
                ElseIf iElemento = 16 Then
                    sTradotta = "输入的标识符已经存在.                           " & vbNewLine & _
                    "覆盖现有的数据?                "
                ElseIf iElemento = 17 Then
                    sTradotta = "继续?     "
                ElseIf iElemento = 18 Then
                    sTradotta = "要继续填写必须的字段                         "
                ElseIf iElemento = 19 Then
                    sTradotta = "程序即将退出.                    " & vbNewLine & _
                    "继续?     "
                ElseIf iElemento = 20 Then
                    ' Element 20 is a multi-paragraph licence whose blocks are separated by blank
                    ' lines, matching the layout of the Italian text. It is the longest string the
                    ' function returns.
                    sTradotta = "汉化制作:示例译者 ------      这个软件授予你非独占许可使用软件包含的CD - ROM信息的和任何附带的文档信息.                                                                             " & vbNewLine & vbNewLine & _
                    "这一许可不得出售, 转让或再授权给第三方用户.                                                         " & vbNewLine & vbNewLine & _
                    "该软件受版权法保护, DL No 518 of 29/12/92 修订.您没有获得本软件的任何所有权或授权软件的权利,并且不得举行直接有关的软件的使用,不得直接或通过本许可证允许第三方的行为.                                                                                                                                                                                                              " & vbNewLine & vbNewLine & _
                    "这个许可无使用时间的限制. 保证辅助,为作者的主张,发送更新基于程序的改新.这些更新费用,用户可自行按照意愿选择.作者保留权利提供援助但仅为更新到最新发布的版本的用户。                                                                                                                                                                                                                               " & vbNewLine & vbNewLine & _
                    "该方案是保证没有错误，如果有的话会迅速由作者删除。所有其他的担保，包括适当性的担保，特定目的，明确排除在外。在任何情况下，作者为相应的损害赔偿和责任将被限制在你的价格为软件支付的退款责任。                                                                                                                                                                                                                                                      " & vbNewLine & vbNewLine & _
                    "在默认这种情况下，许可证将被通过即时效应直接移除,通过作者写入给用户。                                                                                 "
                End If
        End Select
        ' A fresh lookup runs on every call and nothing is cached, so callers can switch language
        ' just by passing a different code.
        Return sTradotta
    End Function

End Module
