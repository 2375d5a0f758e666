# DendroTools: Regression Modeling, the regression model.
# Ordinary least squares of regformula over the calibration years, with the Durbin-Watson test
# (lmtest), and its correlation, reduction of error and coefficient of efficiency over the
# verification years.  Reads Regression_RData.txt (Year, predictand, predictors; -99 missing);
# writes Regression_ROutStats.txt (three header lines; intercept and p; name, estimate and p of
# each term; "End of Coefficients"; adjusted R-squared; standard error; Durbin-Watson statistic
# and p; r, RE, CE), Regression_ROutResid.txt (three header lines, then year, terms, observed,
# fitted and residual per calibration year) and Regression_ROutData.txt (three header lines,
# then year, observed and fitted per year; -99 where missing).
calstartyear<-1901
calendyear<-2000
verstartyear<-1901
verendyear<-2000
regformula<-(Y~X)
library(lmtest)
options(digits=15)
dat<-read.table("Regression_RData.txt",header=TRUE,sep="\t",check.names=FALSE,quote="",comment.char="")
dat[dat==-99]<-NA
years<-dat[,1]
cal<-dat[years>=calstartyear & years<=calendyear,]
fit<-lm(regformula,data=cal,na.action=na.omit)
table<-summary(fit)$coefficients
dw<-dwtest(fit)
terms<-attr(terms(fit),"term.labels")
fitted<-predict(fit,dat)
y<-dat[,2]
ver<-years>=verstartyear & years<=verendyear & !is.na(y) & !is.na(fitted)
calmean<-mean(y[years>=calstartyear & years<=calendyear],na.rm=TRUE)
sse<-sum((y[ver]-fitted[ver])^2)
out<-file("Regression_ROutStats.txt","w")
writeLines(c("Regression Model","",format(regformula)),out)
cat(table[1,1],table[1,4],sep="\n",file=out)
for (i in seq_along(terms)) cat(terms[i],table[i+1,1],table[i+1,4],sep="\n",file=out)
writeLines("End of Coefficients",out)
cat(summary(fit)$adj.r.squared,summary(fit)$sigma,dw$statistic,dw$p.value,cor(y[ver],fitted[ver]),1-sse/sum((y[ver]-calmean)^2),1-sse/sum((y[ver]-mean(y[ver]))^2),sep="\n",file=out)
close(out)
used<-as.numeric(rownames(model.frame(fit)))
writeLines(c("Residuals","",paste(c("Year",terms,"Observed","Fitted","Residual"),collapse="\t")),"Regression_ROutResid.txt")
write.table(data.frame(cal[used,c(1,match(terms,names(dat)))],fit$model[,1],fitted(fit),residuals(fit)),"Regression_ROutResid.txt",sep="\t",quote=FALSE,row.names=FALSE,col.names=FALSE,append=TRUE)
fitted[is.na(fitted)]<--99
y[is.na(y)]<--99
writeLines(c("Reconstruction","","Year\tObserved\tFitted"),"Regression_ROutData.txt")
write.table(data.frame(years,y,fitted),"Regression_ROutData.txt",sep="\t",quote=FALSE,row.names=FALSE,col.names=FALSE,append=TRUE)
