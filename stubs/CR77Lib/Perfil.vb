' Replaces the maker's selection-profile library (the global I_PERFIL): the profile being edited
' (identification P_pfl*, attribute condition P_pra*, factor P_prf*) and PFL_fExecSelecao, which
' runs a selection into TRN_RESULT_PSQATR for this station and company.
Namespace CR77Lib
    ''' <summary>The selection profile in use; its members are also globals written bare.</summary>
    Public Module I_PERFIL
        Public P_pflIdentif As String = "", P_pflDescricao As String = "", P_pflDenom As String = ""
        Public P_pflCodCurso As String = "", P_pflCodEvento As String = ""
        Public P_pflModoOperacao As Short
        Public P_praNroSeq As Short, P_praCodAtributo As Short, P_praTipoAtrib As Short
        Public P_praValor As String = ""
        Public P_praAbreParent As Short, P_praFechaParent As Short, P_praCondicao As Short, P_praLigacao As Short
        Public P_prfCodGrupoFator As String = "", P_prfCodFator As String = ""
        Public P_prfNroGrau As Short, P_prfModoEdicao As Short

        ''' <summary>Runs the selection of profile pIdentif; returns how many people it found.</summary>
        Public Function PFL_fExecSelecao(ByVal pEscopo As Short, ByVal pIdentif As String, ByVal pFormaAval As Short, ByVal pCandidatos As Short) As Short
            Throw New NotImplementedException("PFL_fExecSelecao")
        End Function
    End Module
End Namespace
