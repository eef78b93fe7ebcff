using System;
using System.Collections;

namespace CandleChart.JapaneseCandleChart {
    /// <summary>
    /// 株価履歴からチャート用データを作成
    /// </summary>
    public static class Sample {
        /// <summary>
        /// Turns a price history, newest first, into KabukaData with the 5-, 25- and 75-day
        /// averages of the close. An average is -1 where fewer rows than its days remain, which
        /// ends that line on the chart.
        /// </summary>
        public static KabukaData[] ToKabukaData(IList dates, IList hajimeNe, IList takaNe, IList yasuNe,
                                                IList owariNe, IList dekidaka) {
            KabukaData[] kds = new KabukaData[dates.Count];
            for (int i = 0; i < kds.Length; i++) {
                kds[i] = new KabukaData(Convert.ToDateTime(dates[i]),
                    Convert.ToInt32(hajimeNe[i]), Convert.ToInt32(owariNe[i]),
                    Convert.ToInt32(takaNe[i]), Convert.ToInt32(yasuNe[i]), Convert.ToInt32(dekidaka[i]),
                    0, Average(owariNe, i, 5), Average(owariNe, i, 25), Average(owariNe, i, 75));
            }
            return kds;
        }

        /// <summary>
        /// 移動平均: the mean of rows index .. index + days - 1, or -1 past the oldest row
        /// </summary>
        private static double Average(IList owariNe, int index, int days) {
            if (index + days > owariNe.Count) {
                return -1;
            }
            double sum = 0;
            for (int i = index; i < index + days; i++) {
                sum += Convert.ToDouble(owariNe[i]);
            }
            return sum / days;
        }
    }
}
