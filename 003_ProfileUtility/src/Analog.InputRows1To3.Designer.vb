Partial Class Analog
    Inherits System.Windows.Forms.Form

    Friend WithEvents AInLbl11 As Label
    Friend WithEvents AinValueLbl11 As Label
    Friend WithEvents UnitLbl11 As Label
    Friend WithEvents UnitLbl12 As Label
    Friend WithEvents AinValueLbl12 As Label
    Friend WithEvents AInLbl12 As Label
    Friend WithEvents UnitLbl14 As Label
    Friend WithEvents AinValueLbl14 As Label
    Friend WithEvents AInLbl14 As Label
    Friend WithEvents UnitLbl13 As Label
    Friend WithEvents AinValueLbl13 As Label
    Friend WithEvents AInLbl13 As Label
    Friend WithEvents UnitLbl24 As Label
    Friend WithEvents AinValueLbl24 As Label
    Friend WithEvents AInLbl24 As Label
    Friend WithEvents UnitLbl23 As Label
    Friend WithEvents AinValueLbl23 As Label
    Friend WithEvents AInLbl23 As Label
    Friend WithEvents UnitLbl22 As Label
    Friend WithEvents AinValueLbl22 As Label
    Friend WithEvents AInLbl22 As Label
    Friend WithEvents UnitLbl21 As Label
    Friend WithEvents AinValueLbl21 As Label
    Friend WithEvents AInLbl21 As Label
    Friend WithEvents UnitLbl34 As Label
    Friend WithEvents AinValueLbl34 As Label
    Friend WithEvents AInLbl34 As Label
    Friend WithEvents UnitLbl33 As Label
    Friend WithEvents AinValueLbl33 As Label
    Friend WithEvents AInLbl33 As Label
    Friend WithEvents UnitLbl32 As Label
    Friend WithEvents AinValueLbl32 As Label
    Friend WithEvents AInLbl32 As Label
End Class
