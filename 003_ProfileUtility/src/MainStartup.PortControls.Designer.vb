Partial Class MainStartup
    Inherits System.Windows.Forms.Form

    Friend WithEvents AxMbaxp12 As AxMBAXPLib.AxMbaxp
    Friend WithEvents AxMbaxp11 As AxMBAXPLib.AxMbaxp
    Friend WithEvents AxMbaxp10 As AxMBAXPLib.AxMbaxp
    Friend WithEvents AxMbaxp9 As AxMBAXPLib.AxMbaxp
    Friend WithEvents AxMbaxp8 As AxMBAXPLib.AxMbaxp
    Friend WithEvents AxMbaxp7 As AxMBAXPLib.AxMbaxp
    Friend WithEvents AxMbaxp6 As AxMBAXPLib.AxMbaxp
    Friend WithEvents AxMbaxp5 As AxMBAXPLib.AxMbaxp
    Friend WithEvents AxMbaxp4 As AxMBAXPLib.AxMbaxp
    Friend WithEvents ProfileEditorMenuItem As ToolStripMenuItem
    Friend WithEvents AddNewPMMenuItem As ToolStripMenuItem
    Friend WithEvents AxMbaxp51Serial As AxMBAXPLib.AxMbaxp
    Friend WithEvents AxMbaxp50 As AxMBAXPLib.AxMbaxp
    Friend WithEvents AxMbaxp49 As AxMBAXPLib.AxMbaxp
    Friend WithEvents AxMbaxp48 As AxMBAXPLib.AxMbaxp
    Friend WithEvents AxMbaxp47 As AxMBAXPLib.AxMbaxp
    Friend WithEvents AxMbaxp46 As AxMBAXPLib.AxMbaxp
    Friend WithEvents AxMbaxp45 As AxMBAXPLib.AxMbaxp
    Friend WithEvents AxMbaxp44 As AxMBAXPLib.AxMbaxp
    Friend WithEvents AxMbaxp43 As AxMBAXPLib.AxMbaxp
    Friend WithEvents AxMbaxp42 As AxMBAXPLib.AxMbaxp
    Friend WithEvents AxMbaxp41 As AxMBAXPLib.AxMbaxp
    Friend WithEvents AxMbaxp40 As AxMBAXPLib.AxMbaxp
    Friend WithEvents AxMbaxp39 As AxMBAXPLib.AxMbaxp
    Friend WithEvents AxMbaxp38 As AxMBAXPLib.AxMbaxp
    Friend WithEvents AxMbaxp37 As AxMBAXPLib.AxMbaxp
    Friend WithEvents AxMbaxp36 As AxMBAXPLib.AxMbaxp
    Friend WithEvents AxMbaxp35 As AxMBAXPLib.AxMbaxp
End Class
