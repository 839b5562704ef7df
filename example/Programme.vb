' The calling application's part, and no more: creates classe_ObjImpression, gives each NAME=VALUE
' argument to the property of that name, or, written Message.NAME=VALUE, to the field of that name
' of a Messagerie structure, assigns that structure through StructMessagerie after the properties
' (setting IdFonction blanks the message fields), and calls Imprime().
Imports PelleLin

Module Programme
    <STAThread>
    Sub Main(ByVal arguments() As String)
        Dim impression As New classe_ObjImpression
        ' Held as ValueType, not Object: VB copies a structure boxed in an Object each time it is passed on.
        Dim message As ValueType = New classe_ObjImpression.Messagerie
        For Each argument As String In arguments
            Dim nom As String = argument.Split("="c)(0)
            Dim valeur As String = argument.Substring(nom.Length + 1)
            If nom.StartsWith("Message.") Then
                Dim champ = GetType(classe_ObjImpression.Messagerie).GetField(nom.Substring("Message.".Length))
                champ.SetValue(message, Convert.ChangeType(valeur, champ.FieldType))
            Else
                CallByName(impression, nom, CallType.Let, valeur)
            End If
        Next
        impression.StructMessagerie = CType(message, classe_ObjImpression.Messagerie)
        impression.Imprime()
    End Sub
End Module
