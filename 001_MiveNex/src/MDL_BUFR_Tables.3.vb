Partial Module MDL_BUFR_Tables
End Module
