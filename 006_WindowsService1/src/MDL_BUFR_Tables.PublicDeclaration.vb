''' <summary>
''' Public so that the desktop program (001), which encodes BUFR with this part's encoder, reads
''' the same tables and builds them through the same Generate_BUFR_Code_Tables.
''' </summary>
Partial Public Module MDL_BUFR_Tables
End Module
