SHELL = /bin/bash
# make test: builds everything and runs the tests; make start: the start example (see README.md).
export MONO_IOMAP = all
XUNIT = $(HOME)/.nuget/packages/xunit.runner.console/2.9.3/tools/net452/xunit.console.exe
TESTS = tests/SyviTor.Tests/bin/Debug/net48
START = stubs/Start/bin/Debug/net48

build:
	dotnet build tests/SyviTor.Tests/SyviTor.Tests.vbproj -nologo -v:q
	for d in $(TESTS) $(START); do gcc -shared -fPIC -o $$d/libQLUtil.so stubs/QLUtil/QLUtil.c || exit 1; done

# Each test method runs in a process of its own, ended after two minutes, so that what one test
# leaves running cannot stall the next. A run that fails, or does not end, fails the test; none is
# tried again. The tests run in the runner's own application domain (-noappdomain): Mono now and
# then hangs unloading a test domain, when the abort reaches its timer thread in the middle of a
# sort and xunit's handler for the resulting exception calls Environment.Exit.

# The X server is started here rather than by xvfb-run, which waits for ever where SIGUSR1 is ignored,
# and it does not reset when its last client leaves (-noreset): a test process that connects during
# that reset cannot open the display.
test: build
	rm -f $(TESTS)/display; Xvfb -displayfd 3 -nolisten tcp -noreset -screen 0 1280x1024x24 3> $(TESTS)/display > /dev/null 2>&1 & xvfb=$$!; \
	trap "kill $$xvfb" EXIT; \
	until [ -s $(TESTS)/display ]; do kill -0 $$xvfb || exit 1; sleep 0.1; done; \
	export DISPLAY=:$$(cat $(TESTS)/display); \
	passed=0; failed=0; \
	for method in $$(sed -n '/<\(Fact\|Theory\)>/,/Public Sub/ s/.*Public Sub \([A-Za-z]*\)(.*/\1/p' tests/SyviTor.Tests/*.vb); do \
	  timeout -k 10 120 mono $(XUNIT) $(TESTS)/SyviTor.Tests.dll -parallel none -noshadow -noappdomain -method "*.$$method" > $(TESTS)/results.txt 2>&1; rc=$$?; \
	  read total errors fails <<< "$$(sed -n 's/.*Total: \([0-9]*\), Errors: \([0-9]*\), Failed: \([0-9]*\).*/\1 \2 \3/p' $(TESTS)/results.txt)"; \
	  [ -z "$$total" ] && total=1 errors=1 fails=0; \
	  if [ $$rc != 0 ]; then \
	    echo "$$method failed (exit $$rc)"; grep -E '\[FAIL\]|^      [^ ]|SIGSEGV' $(TESTS)/results.txt | head -8; tail -c 300 $(TESTS)/results.txt; \
	    [ $$((errors + fails)) = 0 ] && errors=1; \
	  fi; \
	  passed=$$((passed + total - errors - fails)); failed=$$((failed + errors + fails)); \
	done; \
	echo "$$passed passed, $$failed failed"; [ $$failed = 0 ]

start: build
	mono $(START)/Start.exe $(if $(MAILBOX),$(abspath $(MAILBOX)))

.PHONY: build test start
