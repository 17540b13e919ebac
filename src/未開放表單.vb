' 沒有可到達的項目會開啟這些表單：書本、信封、卷宗夾、摺頁型錄 的頁籤在 StarUp_frm_Load 移除，
' 其他 清單也沒有 表格產生器。這裡只有讓 StarUp_frm 編譯所需的類別。
Namespace DrawMarker
Public Class 書本封面frm : Inherits Form : End Class
Public Class C001西式信封frm : Inherits Form : End Class
Public Class C002歐式信封frm : Inherits Form : End Class
Public Class C003中式信封frm : Inherits Form : End Class
Public Class 卷宗夾標準型frm : Inherits Form : End Class
Public Class N摺型錄frm : Inherits Form : End Class
Public Class O004_Frm_表格產生器 : Inherits Form : End Class
End Namespace
