' TEMPORARY SCAFFOLD, not part of the program: each class below stands for a form that is not in the build yet,
' so that FrmMain (which opens them all) compiles meanwhile. Whoever brings the real form into the build deletes
' its class here in the same change. This file goes when it is empty.
Partial Public Class Frm财务处理_记账凭证
    Inherits C1.Win.C1Ribbon.C1RibbonForm
End Class
Partial Public Class Frm财务处理_账簿
    Inherits C1.Win.C1Ribbon.C1RibbonForm
End Class
Partial Public Class Frm公共_基础资料
    Inherits C1.Win.C1Ribbon.C1RibbonForm
    Friend BtnAddRow, BtnDelRow, BtnModify As New Button
End Class
Partial Public Class Frm报表_主窗体
    Inherits C1.Win.C1Ribbon.C1RibbonForm
End Class
Partial Public Class Frm工资管理_工资录入
    Inherits C1.Win.C1Ribbon.C1RibbonForm
End Class
Partial Public Class Frm固定资产账表
    Inherits C1.Win.C1Ribbon.C1RibbonForm
End Class
Partial Public Class Frm固定资产_固定资产管理
    Inherits C1.Win.C1Ribbon.C1RibbonForm
End Class
Partial Public Class Frm公共_树型资料
    Inherits C1.Win.C1Ribbon.C1RibbonForm
End Class
Partial Public Class Frm出纳管理账表
    Inherits C1.Win.C1Ribbon.C1RibbonForm
End Class
Partial Public Class Frm工资管理_工资报表
    Inherits C1.Win.C1Ribbon.C1RibbonForm
End Class
Partial Public Class Frm工资管理_人事项目
    Inherits C1.Win.C1Ribbon.C1RibbonForm
End Class
Partial Public Class Frm工资管理_人事档案
    Inherits C1.Win.C1Ribbon.C1RibbonForm
End Class
Partial Public Class Frm工资管理_工价设置
    Inherits C1.Win.C1Ribbon.C1RibbonForm
End Class
Partial Public Class Frm固定资产_工作量管理
    Inherits C1.Win.C1Ribbon.C1RibbonForm
End Class
Partial Public Class Frm财务处理_凭证过账
    Inherits C1.Win.C1Ribbon.C1RibbonForm
End Class
Partial Public Class Frm报表_选择
    Inherits C1.Win.C1Ribbon.C1RibbonForm
    Friend C1FlexGrid1 As New C1.Win.C1FlexGrid.C1FlexGrid
End Class
Partial Public Class Frm工资管理_月末处理
    Inherits C1.Win.C1Ribbon.C1RibbonForm
End Class
Partial Public Class Frm工资管理_工资项目
    Inherits C1.Win.C1Ribbon.C1RibbonForm
End Class
Partial Public Class Frm工资管理_工资公式
    Inherits C1.Win.C1Ribbon.C1RibbonForm
End Class
Partial Public Class Frm固定资产_计提折旧
    Inherits C1.Win.C1Ribbon.C1RibbonForm
End Class
Partial Public Class Frm固定资产_结账
    Inherits C1.Win.C1Ribbon.C1RibbonForm
End Class
Partial Public Class Frm出纳管理_现金盘点
    Inherits C1.Win.C1Ribbon.C1RibbonForm
End Class
Partial Public Class Frm出纳管理_出纳结账
    Inherits C1.Win.C1Ribbon.C1RibbonForm
End Class
Partial Public Class Frm出纳管理_出纳对账
    Inherits C1.Win.C1Ribbon.C1RibbonForm
End Class
