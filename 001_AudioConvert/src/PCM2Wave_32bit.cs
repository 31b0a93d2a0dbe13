using System;

using System.Runtime.InteropServices;

namespace AudioConvert
{
    /// <summary>
    /// 32bitfloat PCM to Wave 変換ライブラリのインポート
    /// </summary>
    public static class PCM2Wave_32bit
    {
        /// <summary>
        /// DLLの初期化コール
        /// </summary>
        [DllImport("pcm2wav.dll", CallingConvention = CallingConvention.Cdecl)]
        public static extern void init_dll();

        /// <summary>
        /// 解放関数
        /// </summary>
        [DllImport("pcm2wav.dll", CallingConvention = CallingConvention.Cdecl)]
        public static extern void end_all_collects();

        /// <summary>
        /// PCM to Waveのコンバートを行う
        /// バックグラウンドで動かしたいなら、第三引数はTrueにすること
        /// </summary>
        [DllImport("pcm2wav.dll", CallingConvention = CallingConvention.Cdecl)]
        public static extern void convert(
            [MarshalAs(UnmanagedType.LPStr)]String from_pcm,
            [MarshalAs(UnmanagedType.LPStr)]String to_wave,
            Boolean background_collect_mode);
    }
}
