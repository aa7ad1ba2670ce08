#!/bin/sh
# Stand-in for a web browser: appends the arguments it was started with, one line a start, to the
# file that WEBSEARCHER_BROWSER_LOG names (browser.log beside this script when it is unset).
echo "$*" >> "${WEBSEARCHER_BROWSER_LOG:-$(dirname "$0")/browser.log}"
