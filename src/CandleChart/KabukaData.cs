/*
 * Holds one immutable day of price data, with the date stored as a yy/MM/dd string ready to print
 * as a label; DrawCandle treats any negative average as not available.
 */
using System;

namespace CandleChart {
    /// <summary>
    /// 株価情報
    /// </summary>
    public class KabukaData {
        public readonly string date;
        public readonly int hatune;
        public readonly int owarine;
        public readonly int takane;
        public readonly int yasune;
        public readonly int dekidaka;
        public readonly double vwap;
        public readonly double ave5;
        public readonly double ave25;
        public readonly double ave75;
        public KabukaData(DateTime date,int hatune, int owarine, int takane, int yasune, int dekidaka, 
                            double vwap, double ave5, double ave25, double ave75) {
            // The / in the format is the current culture's date separator, so the label follows
            // that culture.
            this.date = date.ToString("yy/MM/dd");
            this.hatune = hatune;
            this.owarine = owarine;
            this.takane = takane;
            this.yasune = yasune;
            this.dekidaka = dekidaka;
            this.vwap = vwap;
            this.ave5 = ave5;
            this.ave25 = ave25;
            this.ave75 = ave75;
        }
    }
}
