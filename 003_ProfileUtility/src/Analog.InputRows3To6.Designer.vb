Partial Class Analog
    Inherits System.Windows.Forms.Form

    Friend WithEvents UnitLbl31 As Label
    Friend WithEvents AinValueLbl31 As Label
    Friend WithEvents AInLbl31 As Label
    Friend WithEvents UnitLbl44 As Label
    Friend WithEvents AinValueLbl44 As Label
    Friend WithEvents AInLbl44 As Label
    Friend WithEvents UnitLbl43 As Label
    Friend WithEvents AinValueLbl43 As Label
    Friend WithEvents AInLbl43 As Label
    Friend WithEvents UnitLbl42 As Label
    Friend WithEvents AinValueLbl42 As Label
    Friend WithEvents AInLbl42 As Label
    Friend WithEvents UnitLbl41 As Label
    Friend WithEvents AinValueLbl41 As Label
    Friend WithEvents AInLbl41 As Label
    Friend WithEvents UnitLbl54 As Label
    Friend WithEvents AinValueLbl54 As Label
    Friend WithEvents AInLbl54 As Label
    Friend WithEvents UnitLbl53 As Label
    Friend WithEvents AinValueLbl53 As Label
    Friend WithEvents AInLbl53 As Label
    Friend WithEvents UnitLbl52 As Label
    Friend WithEvents AinValueLbl52 As Label
    Friend WithEvents AInLbl52 As Label
    Friend WithEvents UnitLbl51 As Label
    Friend WithEvents AinValueLbl51 As Label
    Friend WithEvents AInLbl51 As Label
    Friend WithEvents UnitLbl64 As Label
    Friend WithEvents AinValueLbl64 As Label
    Friend WithEvents AInLbl64 As Label
    Friend WithEvents UnitLbl63 As Label
    Friend WithEvents AinValueLbl63 As Label
    Friend WithEvents AInLbl63 As Label
End Class
