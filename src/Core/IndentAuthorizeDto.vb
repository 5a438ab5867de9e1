Namespace Cylaza.Sysatro.CAS.Domain

    'One indent line to authorize, as the Indent Authorization page collects it.
    Public Class IndentAuthorizeDto
        ''' <summary>
        ''' Every field is text. saveindentauthorize parses apddocdate in the current culture and
        ''' stores an empty sucode as NULL.
        ''' </summary>
        Public apddocdate As String
        Public sucode As String
        Public dacode As String
        ''' <summary>
        ''' incslno and itnslno together pick the IN_DETAIL line that is marked and recorded.
        ''' </summary>
        Public incslno As String
        Public itnslno As String
        Public itcode As String
        Public inno As String
        Public crtuscode As String
        Public itemname As String
        Public supbefore As String
        Public supafter As String
        Public uscode As String
        Public mhcode As String
        Public apcmachine As String
        Public apcosuser As String
    End Class
End Namespace
