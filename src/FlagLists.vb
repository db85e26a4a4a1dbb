''' <summary>
''' Provides a fixed table of named bit masks for a 32-bit Integer flag word. The table is built
''' once, when the module initializes, by passing each name and mask through the private FI helper.
''' Callers that map list positions back to entries by index depend on the array's order.
''' </summary>
Public Module FlagLists
    ''' <summary>
    ''' One named flag: Name is the text shown to a user, and Value is the mask tested against or
    ''' ORed into a flag word.
    ''' </summary>
    Public Structure FlagInfo
        Dim Name As String
        Dim Value As Integer
    End Structure

    ''' <summary>
    ''' Some masks appear under two names (&amp;H400, &amp;H800 and &amp;H1000), so a word with such
    ''' a bit set matches both entries. The last mask, &amp;H80000000, is the Integer sign bit and
    ''' reads as -2147483648.
    ''' </summary>
    Public ObjectFlags() As FlagInfo = {FI("RF_Transactional", &H1), _
                                        FI("RF_Unreachable", &H2), _
                                        FI("RF_Public", &H4), _
                                        FI("RF_TagImp", &H8), _
                                        FI("RF_TagExp", &H10), _
                                        FI("RF_SourceModified", &H20), _
                                        FI("RF_TagGarbage", &H40), _
                                        FI("RF_NeedLoad", &H200), _
                                        FI("RF_HighlightedName", &H400), _
                                        FI("RF_EliminateObject", &H400), _
                                        FI("RF_InSingularFunc", &H800), _
                                        FI("RF_RemappedName", &H800), _
                                        FI("RF_Suppress", &H1000), _
                                        FI("RF_StateChanged", &H1000), _
                                        FI("RF_InEndState", &H2000), _
                                        FI("RF_Transient", &H4000), _
                                        FI("RF_Preloading", &H8000), _
                                        FI("RF_LoadForClient", &H10000), _
                                        FI("RF_LoadForServer", &H20000), _
                                        FI("RF_LoadForEdit", &H40000), _
                                        FI("RF_Standalone", &H80000), _
                                        FI("RF_NotForClient", &H100000), _
                                        FI("RF_NotForServer", &H200000), _
                                        FI("RF_NotForEdit", &H400000), _
                                        FI("RF_Destroyed", &H800000), _
                                        FI("RF_NeedPostLoad", &H1000000), _
                                        FI("RF_HasStack", &H2000000), _
                                        FI("RF_Native", &H4000000), _
                                        FI("RF_Marked", &H8000000), _
                                        FI("RF_ErrorShutdown", &H10000000), _
                                        FI("RF_DebugPostLoad", &H20000000), _
                                        FI("RF_DebugSerialize", &H40000000), _
                                        FI("RF_DebugDestroy", &H80000000)}

    ''' <summary>
    ''' Lets the array initializer build each element in one expression by copying both arguments
    ''' into a new FlagInfo.
    ''' </summary>
    Private Function FI(ByVal name As String, ByVal value As Integer) As FlagInfo
        Return New FlagInfo With {.Name = name, .Value = value}
    End Function
End Module
