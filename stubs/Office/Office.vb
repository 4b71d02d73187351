' Stand-in for Microsoft Word, Excel and the Office core library (Microsoft.Office.Interop.Word,
' Microsoft.Office.Interop.Excel, Microsoft.Office.Core). There is no Office on this machine: these
' plain classes hold the documents in memory and read and write them as files (stubs/README.md).
