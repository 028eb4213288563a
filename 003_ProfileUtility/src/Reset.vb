' Returns a Main1 instance's step and PV statistics to a starting state. The summary step data is
' cleared. Counts, averages, deviations and current values go to zero. Minimum and maximum
' trackers get opposite sentinel values.
Imports Profile.SurpassCM_Globals

Public Class Reset

    Public Shared Sub SummaryDataTable(CM As Main1)
        CM.SummaryStepData.Clear()
        CM.StepDataPts = 0
        ' Maximums start at -100000 and minimums at 100000. Any reading between those bounds, such
        ' as 12.5, is above every starting maximum and below every starting minimum.
        CM.StepMaxOutPVError = -100000
        CM.StepMinOutPVError = 100000
        CM.StepAvgDataError = 0
        CM.StepStdDevError = 0
        CM.PVStdDevError = 0
        CM.StepMaxPVOuter = -100000
        CM.StepMinPVOuter = 100000
        CM.StepMinPVInner = 100000
        CM.StepMaxPVInner = -100000

        ' 2
        CM.StepMaxOutPVError2 = -100000
        CM.StepMinOutPVError2 = 100000
        CM.StepAvgDataError2 = 0
        CM.StepStdDevError2 = 0
        CM.StepStdDevError2 = 0
        CM.StepMaxPVOuter2 = -100000
        CM.StepMinPVOuter2 = 100000
        CM.StepMaxPVInner2 = -100000
        CM.StepMinPVInner2 = 100000

        CM.PVAvg = 0
        CM.PVAvg2 = 0
        CM.MaxPVOuter = -100000
        CM.MinPVOuter = 100000
        CM.MaxPVInner = -100000
        CM.MinPVInner = 100000

        ' 2
        CM.MaxPVOuter2 = -100000
        CM.MinPVOuter2 = 100000
        CM.MaxPVInner2 = -100000
        CM.MinPVInner2 = 100000


        CM.PVOuterValue = 0
        CM.PVError = 0
        CM.PVData = 0

        ' 2
        CM.PVOuterValue2 = 0
        CM.PVError2 = 0
        CM.PVData2 = 0

    End Sub
End Class
