Partial Public Class FormPenjualan
    Inherits System.Windows.Forms.Form

    Friend WithEvents ButtonKeyL As System.Windows.Forms.Button
    Friend WithEvents ButtonKeyK As System.Windows.Forms.Button
    Friend WithEvents ButtonKeyJ As System.Windows.Forms.Button
    Friend WithEvents ButtonKeyH As System.Windows.Forms.Button
    Friend WithEvents ButtonKeyG As System.Windows.Forms.Button
    Friend WithEvents ButtonKeyF As System.Windows.Forms.Button
    Friend WithEvents ButtonKeyD As System.Windows.Forms.Button
    Friend WithEvents ButtonKeyS As System.Windows.Forms.Button
    Friend WithEvents ButtonKeyA As System.Windows.Forms.Button
    Friend WithEvents ButtonKeyP As System.Windows.Forms.Button
    Friend WithEvents ButtonKeyO As System.Windows.Forms.Button
    Friend WithEvents ButtonKeyI As System.Windows.Forms.Button
    Friend WithEvents ButtonKeyU As System.Windows.Forms.Button
    Friend WithEvents ButtonKeyY As System.Windows.Forms.Button
    Friend WithEvents ButtonKeyT As System.Windows.Forms.Button
    Friend WithEvents ButtonKeyR As System.Windows.Forms.Button
    Friend WithEvents ButtonKeyE As System.Windows.Forms.Button
    Friend WithEvents ButtonKeyW As System.Windows.Forms.Button
    Friend WithEvents ButtonKeyQ As System.Windows.Forms.Button
    Friend WithEvents ButtonKey0 As System.Windows.Forms.Button
    Friend WithEvents ButtonKey9 As System.Windows.Forms.Button
    Friend WithEvents ButtonKey8 As System.Windows.Forms.Button
    Friend WithEvents ButtonKey7 As System.Windows.Forms.Button
    Friend WithEvents ButtonKey6 As System.Windows.Forms.Button
    Friend WithEvents ButtonKey5 As System.Windows.Forms.Button
    Friend WithEvents ButtonKey4 As System.Windows.Forms.Button
    Friend WithEvents ButtonKey3 As System.Windows.Forms.Button
    Friend WithEvents ButtonKey2 As System.Windows.Forms.Button
    Friend WithEvents ButtonKey1 As System.Windows.Forms.Button
    Friend WithEvents TextNamaBaru As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents TextJumlahBaru As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents TextPICBaru As System.Windows.Forms.TextBox
    Friend WithEvents PanelMeja As System.Windows.Forms.Panel
    Friend WithEvents TextLevel As System.Windows.Forms.TextBox
    Friend WithEvents ButtonNotes As System.Windows.Forms.Button
    Friend WithEvents PanelAktif As System.Windows.Forms.Panel
    Friend WithEvents ButtonCancelBaru As System.Windows.Forms.Button
    Friend WithEvents ButtonOKBaru As System.Windows.Forms.Button
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Label8 As System.Windows.Forms.Label

End Class
