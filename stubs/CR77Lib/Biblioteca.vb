' Replaces the maker's formatting and SQL helpers (CR77Lib.oLib, CR77Lib.oSQL, CRLib80) and the
' registry helper (CR77Lib.oRegistry, CRRegMgr80): values kept in a per-user settings file, not in
' a Windows registry.
Imports System.Globalization
Imports System.IO
Imports System.Text.RegularExpressions
Imports System.Windows.Forms

Namespace CR77Lib
    ''' <summary>Text, number and date formatting for the SQL the program builds and for its screens.</summary>
    Public Module oLib
        ''' <summary>Text ready to go between quotes in SQL (quotes doubled).</summary>
        Public Function CR_fCheckTexto(ByVal Texto As Object) As String
            Return (Texto & "").Replace("'", "''")
        End Function

        ''' <summary>A number typed or shown in the user's format, as a SQL numeric literal ("1.234,5" in
        ''' pt-BR gives "1234.5"); empty or not a number gives "0".</summary>
        Public Function CR_DesformatVlr(ByVal Valor As Object) As String
            If TypeOf Valor Is Double OrElse TypeOf Valor Is Decimal OrElse TypeOf Valor Is Single OrElse TypeOf Valor Is Integer OrElse TypeOf Valor Is Short OrElse TypeOf Valor Is Long Then
                Return Convert.ToDouble(Valor).ToString("R", CultureInfo.InvariantCulture)
            End If
            Dim nf = CultureInfo.CurrentCulture.NumberFormat
            Dim s = (Valor & "").Trim().Replace(nf.NumberGroupSeparator, "").Replace(nf.NumberDecimalSeparator, ".")
            Dim d As Double
            If Not Double.TryParse(s, NumberStyles.Float, CultureInfo.InvariantCulture, d) Then Return "0"
            Return d.ToString("R", CultureInfo.InvariantCulture)
        End Function

        Public Function CR_fDesformatVlr(ByVal Valor As Object) As String
            Return CR_DesformatVlr(Valor)
        End Function

        ''' <summary>A database or typed value as a number; NULL, empty or not a number gives 0.</summary>
        Public Function CR_fFormataValor(ByVal Valor As Object) As Double
            If Valor Is Nothing OrElse IsDBNull(Valor) Then Return 0
            If Not TypeOf Valor Is String Then Return Convert.ToDouble(Valor)
            Dim d As Double
            If Double.TryParse(CStr(Valor).Trim(), NumberStyles.Float Or NumberStyles.AllowThousands, CultureInfo.CurrentCulture, d) Then Return d
            Return Val(Valor)
        End Function

        ''' <summary>A date as the literal the database reads, quotes included: '2024-03-15' (with the
        ''' time when it has one); NULL when the value is not a date. There is one server here
        ''' (MariaDB), whose literal serves every database class.</summary>
        Public Function CR_FormatData(ByVal Data As Object, ByVal Classe As Short) As String
            Dim d As Date
            If Not LeData(Data, d) Then Return "NULL"
            Return "'" & d.ToString(If(d.TimeOfDay = TimeSpan.Zero, "yyyy-MM-dd", "yyyy-MM-dd HH:mm:ss"), CultureInfo.InvariantCulture) & "'"
        End Function

        Public Function CR_fFormatData(ByVal Data As Object, ByVal Classe As Short) As String
            Return CR_FormatData(Data, Classe)
        End Function

        ''' <summary>A date typed on a screen for INSERT and UPDATE: the literal of CR_FormatData, NULL
        ''' when the field is empty.</summary>
        Public Function CR_FormatDataEdit(ByVal Data As Object, ByVal Classe As Short, Optional ByVal Formato As String = "") As String
            Return CR_FormatData(Data, Classe)
        End Function

        ''' <summary>True when the text is a date (dd/MM/yyyy, as typed in the screens' masks).</summary>
        Public Function CR_fIsDate(ByVal Data As Object) As Boolean
            Dim d As Date
            Return LeData(Data, d)
        End Function

        ''' <summary>The value right-aligned in tamanho characters, padded with preenche ("0" when empty).</summary>
        Public Function CR_fAjustaDireita(ByVal Valor As Object, ByVal Tamanho As Short, ByVal Preenche As String) As String
            Dim s = Valor & ""
            Return If(s.Length >= Tamanho, s, New String(If(Preenche = "", "0"c, Preenche(0)), Tamanho - s.Length) & s)
        End Function

        ''' <summary>A registration number must be a whole number above zero; otherwise says so and returns False.</summary>
        Public Function CR_fValidaMatricula(ByVal Matricula As String) As Boolean
            Dim n As Long
            If Long.TryParse(Trim(Matricula), n) AndAlso n > 0 Then Return True
            oErr.CR_Msg(24, MsgBoxStyle.Critical, "Matrícula")
            Return False
        End Function

        Friend Function LeData(ByVal valor As Object, ByRef d As Date) As Boolean
            If TypeOf valor Is Date Then d = CDate(valor) : Return True
            Dim s = (valor & "").Trim()
            If s = "" OrElse s.Contains("_") Then Return False
            Dim formatos = {"dd/MM/yyyy", "d/M/yyyy", "dd/MM/yyyy HH:mm:ss", "dd/MM/yyyy HH:mm", "dd/MM/yy", "yyyy-MM-dd", "yyyy-MM-dd HH:mm:ss"}
            Return Date.TryParseExact(s, formatos, CultureInfo.InvariantCulture, DateTimeStyles.None, d) OrElse
                   Date.TryParse(s, CultureInfo.CurrentCulture, DateTimeStyles.None, d)
        End Function
    End Module

    ''' <summary>Turns the program's portable SQL into the server's: $[text] becomes a quoted literal,
    ''' %number the number, @date a date literal, and the outer-join marks (the NULL of "A.col NULL"
    ''' and the @ of "@)") go away, as the JOIN already says it.</summary>
    Public Class CR_SQL
        Public Property CR_SQLGerado As String = ""
        Public Property CR_MsgErro As String = ""

        Public Function CR_Traduz(ByVal Sql As String, ByVal MostraErro As Boolean) As Boolean
            CR_MsgErro = ""
            Dim s = Regex.Replace(Sql, "\$\[([^\]]*)\]", Function(m) "'" & m.Groups(1).Value.Replace("'", "''") & "'")
            s = Regex.Replace(s, "(?<=[=,(<>\s])%(-?[0-9][0-9.]*)", "$1")
            s = Regex.Replace(s, "(\b\w+\.\w+)\s+NULL\b", "$1")
            ' @date: a date literal; @) closes an outer join, which needs no mark in MariaDB.
            s = Regex.Replace(s, "@(\d{1,2}/\d{1,2}/\d{4}(?: \d{1,2}:\d{2}(?::\d{2})?)?)", Function(m) oLib.CR_FormatData(m.Groups(1).Value, CR77LibLogin.HSIS.BDClasse))
            s = s.Replace("@)", ")")
            CR_SQLGerado = s
            If s.Contains("$[") Then CR_MsgErro = "Texto $[ sem o fechamento ]."
            If CR_MsgErro <> "" AndAlso MostraErro Then oErr.CR_ExibeErros(1019, CR_MsgErro, 16, "CR_Traduz", CR_TrataErr.CR_TrataErr_Continue)
            Return CR_MsgErro = ""
        End Function
    End Class

    ''' <summary>Values the program keeps between sessions, by key, section and name, in a settings
    ''' file of the user (NorlaVia/registro.txt in the user's application-data folder).</summary>
    Public Class CR_Registro
        Public CR_HKEY As CRRegMgr80.crEnumTipoHKEY
        Public CR_PermanentKey As String = ""
        Public CR_SubKey As String = ""

        Private Shared ReadOnly Property Arquivo As String
            Get
                Return Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "NorlaVia", "registro.txt")
            End Get
        End Property

        Private Function Chave(ByVal secao As String, ByVal nome As String) As String
            Return String.Join("\", CInt(CR_HKEY).ToString(), CR_PermanentKey, CR_SubKey, secao, nome)
        End Function

        Private Shared Function Le() As Dictionary(Of String, String)
            Dim d As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
            If File.Exists(Arquivo) Then
                For Each linha In File.ReadAllLines(Arquivo)
                    Dim i = linha.IndexOf("="c)
                    If i > 0 Then d(linha.Substring(0, i)) = linha.Substring(i + 1)
                Next
            End If
            Return d
        End Function

        ''' <summary>Keeps the value; 0 when written.</summary>
        Public Function CR_GravaValor(ByVal Secao As String, ByVal Nome As String, ByVal Valor As Object) As Integer
            Dim d = Le()
            d(Chave(Secao, Nome)) = (Valor & "").Replace(vbCr, " ").Replace(vbLf, " ")
            Directory.CreateDirectory(Path.GetDirectoryName(Arquivo))
            File.WriteAllLines(Arquivo, d.Select(Function(p) p.Key & "=" & p.Value))
            Return 0
        End Function

        ''' <summary>The value kept, "" when there is none.</summary>
        Public Function CR_LeValor(ByVal Secao As String, ByVal Nome As String) As String
            Dim v As String = Nothing
            Return If(Le().TryGetValue(Chave(Secao, Nome), v), v, "")
        End Function
    End Class
End Namespace

Namespace CRRegMgr80
    Public Enum crEnumTipoHKEY
        CR_HKEY_CURRENT_USER = 1
        crNoCurrentUser = 1
        LOCAL_MACHINE = 2
    End Enum
End Namespace

Namespace CRLib80
    Public Module CRBiblioteca
        ''' <summary>What the user typed in a text box; for a masked box, without the mask's literals
        ''' and prompts ("15/03/2024" gives "15032024").</summary>
        Public Function GetTextBoxValue(ByVal Caixa As Object) As String
            Dim m = TryCast(Caixa, MaskedTextBox)
            If m Is Nothing Then Return CStr(Caixa.Text)
            Dim formato = m.TextMaskFormat
            m.TextMaskFormat = MaskFormat.ExcludePromptAndLiterals
            GetTextBoxValue = m.Text
            m.TextMaskFormat = formato
        End Function
    End Module
End Namespace
