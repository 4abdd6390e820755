#!/bin/bash
# Readies a new Debian machine for Dorios (run as root): Mono, Xvfb, the cups-pdf virtual printer as
# the default queue, and Japanese fonts for the font names the programs' settings use.
if ! command -v mono >/dev/null || ! command -v xvfb-run >/dev/null || ! command -v xauth >/dev/null ||
   ! command -v cupsd >/dev/null || ! command -v pdftoppm >/dev/null || [ ! -d /usr/share/ppd/cups-pdf ] ||
   ! fc-list | grep -q "Noto Sans CJK"; then
  apt-get update -qq && DEBIAN_FRONTEND=noninteractive apt-get install -y -qq mono-complete xvfb xauth \
    cups printer-driver-cups-pdf fonts-noto-cjk poppler-utils >/dev/null || exit 1
fi
pgrep -x cupsd >/dev/null || cupsd
lpstat -p PDF >/dev/null 2>&1 || lpadmin -p PDF -v cups-pdf:/ -P /usr/share/ppd/cups-pdf/CUPS-PDF_opt.ppd -E
lpadmin -d PDF
cat > /etc/fonts/local.conf <<'CONF'
<?xml version="1.0"?>
<!DOCTYPE fontconfig SYSTEM "fonts.dtd">
<fontconfig>
  <alias binding="same"><family>ＭＳ 明朝</family><prefer><family>Noto Serif CJK JP</family></prefer></alias>
  <alias binding="same"><family>ＭＳ ゴシック</family><prefer><family>Noto Sans CJK JP</family></prefer></alias>
</fontconfig>
CONF
