Partial Class Frm财务处理_账簿
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    Friend WithEvents C1CommandLink29 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandLink2 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents 凭证打印预览 As C1.Win.C1Command.C1Command
    Friend WithEvents C1CommandLink31 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents 新增 As C1.Win.C1Command.C1Command
    Friend WithEvents 复制 As C1.Win.C1Command.C1Command
    Friend WithEvents 粘贴 As C1.Win.C1Command.C1Command
    Friend WithEvents C1CommandLink32 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandLink33 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents 过账 As C1.Win.C1Command.C1Command
    Friend WithEvents C1CommandLink36 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandLink15 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents 反过账 As C1.Win.C1Command.C1Command
    Friend WithEvents C1CommandLink40 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandLink41 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents 全部审核 As C1.Win.C1Command.C1Command
    Friend WithEvents 全部过账 As C1.Win.C1Command.C1Command
    Friend WithEvents C1CommandLink43 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents 全部销章 As C1.Win.C1Command.C1Command
    Friend WithEvents C1CommandLink44 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents 全部反过账 As C1.Win.C1Command.C1Command
    Friend WithEvents C1CommandLink8 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandLink10 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandLink24 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandLink35 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandLink42 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents 凭证查看 As C1.Win.C1Command.C1Command
    Friend WithEvents C1CommandLink45 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents 连续打印 As C1.Win.C1Command.C1Command
    Friend WithEvents 连续预览 As C1.Win.C1Command.C1Command
    Friend WithEvents C1CommandLink47 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandLink46 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents 明细账 As C1.Win.C1Command.C1Command
    Friend WithEvents 总账 As C1.Win.C1Command.C1Command
    Friend WithEvents C1CommandLink49 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandLink48 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandLink50 As C1.Win.C1Command.C1CommandLink

End Class
