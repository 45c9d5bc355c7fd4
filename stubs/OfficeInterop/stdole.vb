' Stand-in for the stdole interop assembly (OLE automation types). The add-in imports the
' namespace but uses none of its types, so it stays empty.
Namespace stdole
End Namespace
