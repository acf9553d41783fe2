#!/bin/bash
# Stand-in for the Arduino on COM16, a device: a pseudo-terminal linked as COM16 in the working
# directory that prints the board's reading once a second, as the board's loop does. Each line
# typed on the console ("23.50 45.10 1013.": temperature, humidity, pressure) is the new
# reading; the end of the console ends it.
while :; do
    if read -r -t 1 typed; then reading=$typed; elif [ $? -eq 1 ]; then break; fi
    [ -n "$reading" ] && printf '%s\r\n' "$reading"
done | socat - PTY,link=COM16,raw,echo=0
